' Holds one institution record in memory, with one property per table column and an AdDbColumnInfo
' attribute on each property describing that column's type, size, nullability and key flags.
' Values come in either all at once through the parameterized constructor or one at a time through
' the property setters, and the getters return exactly what was stored. The class has no
' validation, conversion or shared state. Every property is Overridable, so a subclass can replace
' any getter or setter.
Imports System
Imports System.Data.DbType
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.Framework

Namespace Model

''' <summary>
''' t_Institution object.
''' </summary>
Public Class t_Institution

#Region "Member Variables"
	''' <summary>
	''' The integer and date fields are Nullable so an instance can hold a value that is not yet
	''' known. The default constructor leaves each field as Nothing, and the string fields also
	''' start as Nothing.
	''' </summary>
	Private _InstitutionId As System.Nullable(Of Integer)
	Private _Name As String
	Private _Address1 As String
	Private _Address2 As String
	Private _Address3 As String
	''' <summary>
	''' Status is nullable in memory, although its attribute describes the column as non-null with a
	''' default of 0.
	''' </summary>
	Private _Status As System.Nullable(Of Integer)
	Private _CreatedBy As System.Nullable(Of Integer)
	''' <summary>
	''' CreatedOn and LastModifiedOn hold DateTime values, and their attributes describe datetime
	''' columns with precision 23 and scale 3.
	''' </summary>
	Private _CreatedOn As System.Nullable(Of DateTime)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region

#Region "Constructors"
	''' <summary>
	''' Default constructor. 
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Constructor parameterized
	''' </summary>
	Public Sub New( _
		ByVal institutionid As System.Nullable(Of Integer), _ 
		ByVal name As String, _ 
		ByVal address1 As String, _ 
		ByVal address2 As String, _ 
		ByVal address3 As String, _ 
		ByVal status As System.Nullable(Of Integer), _ 
		ByVal createdby As System.Nullable(Of Integer), _ 
		ByVal createdon As System.Nullable(Of DateTime), _ 
		ByVal lastmodifiedby As System.Nullable(Of Integer), _ 
		ByVal lastmodifiedon As System.Nullable(Of DateTime)) 
		' Arguments are matched by position. If a caller swaps address1 and address2, both are
		' still Strings, so each is stored in the other's field with no error.
		Me._InstitutionId = institutionid
		Me._Name = name
		Me._Address1 = address1
		Me._Address2 = address2
		Me._Address3 = address3
		' Status, createdby and lastmodifiedby share the type Nullable(Of Integer), so these three
		' can also be swapped by position without any complaint.
		Me._Status = status
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub
#End Region

#Region "Column properties"
	'''<summary>
	'''InstitutionId
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InstitutionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property InstitutionId() As System.Nullable(Of Integer)
		Get
			' Returns the stored value unchanged, which stays Nothing until a constructor or the
			' setter supplies one.
			Return _InstitutionId
		End Get
		Set
			' Stores any value, including Nothing. The identity, auto-increment, read-only and
			' primary-key flags exist only in the attribute above and are not checked here.
			_InstitutionId = Value
		End Set
	End Property
	
	'''<summary>
	'''Name
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Name() As String
		Get
			Return _Name
		End Get
		Set
			' Stores the value as given. The 50-character size and non-null flag in the attribute
			' are not checked here, so a longer string or Nothing is kept as is.
			_Name = Value
		End Set
	End Property
	
	'''<summary>
	'''Address1
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address1", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Address1() As String
		Get
			Return _Address1
		End Get
		Set
			' Address1 carries the same non-null, 50-character description as Name and is likewise
			' stored without checks.
			_Address1 = Value
		End Set
	End Property
	
	'''<summary>
	'''Address2
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address2", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Address2() As String
		Get
			Return _Address2
		End Get
		Set
			' Address2 and Address3 are the two address lines whose attributes allow nulls, so
			' Nothing here matches their column description.
			_Address2 = Value
		End Set
	End Property
	
	'''<summary>
	'''Address3
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address3", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Address3() As String
		Get
			Return _Address3
		End Get
		Set
			_Address3 = Value
		End Set
	End Property
	
	'''<summary>
	'''Status
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property Status() As System.Nullable(Of Integer)
		Get
			Return _Status
		End Get
		Set
			' Stores any value, including Nothing. This class does not apply the default of 0
			' described in the attribute.
			_Status = Value
		End Set
	End Property
	
	'''<summary>
	'''CreatedBy
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set
			' The attributes on CreatedBy and LastModifiedBy set IsForeignKey to False and give no
			' FkTableName, so nothing here ties these integers to another table.
			_CreatedBy = Value
		End Set
	End Property
	
	'''<summary>
	'''CreatedOn
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set
			' Nothing in this class fills in the creation time, so it stays Nothing unless a
			' caller sets it.
			_CreatedOn = Value
		End Set
	End Property
	
	'''<summary>
	'''LastModifiedBy
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set
			' Like CreatedBy, this is a plain nullable integer stored without any lookup or check.
			_LastModifiedBy = Value
		End Set
	End Property
	
	'''<summary>
	'''LastModifiedOn
	'''</summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set
			' The modification time is never updated automatically when another property changes.
			' A caller must set it alongside LastModifiedBy to keep the two consistent.
			_LastModifiedOn = Value
		End Set
	End Property
	
#End Region

End Class

End Namespace
