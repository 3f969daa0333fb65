' Holds one enclosure record that belongs to an LC application row, as seven nullable values that
' mirror table columns. Each public property reads and writes its own private backing field and
' does nothing else. Each property also carries a column-info attribute that records the matching
' column's name, database type, size, nullability and key role. Values come in either through the
' setters after the empty constructor, or all at once through the seven-argument constructor.
' Nothing in this class checks the values against that attribute metadata.
Imports System
Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace Model
Public Class LCEnclosure
	Inherits AdEntity	
#Region "Default Constructor"
	''' <summary>
	''' Leaves every backing field at Nothing, so a caller can fill the object one property at a
	''' time.
	''' </summary>
	Public Sub New()                                               
    End Sub
	''' <summary>
	''' Assigns the backing fields directly instead of going through the properties, so an
	''' overriding setter in a derived class is not run during construction. Arguments are stored as
	''' given, and a Nothing argument stays Nothing.
	''' </summary>
	Public Sub New(ByVal lcenclosureid as integer?,ByVal lcapplicationid as integer?,ByVal enclosuredoc as string,ByVal createdby as integer?,ByVal createdon as DateTime?,ByVal lastmodifiedby as integer?,ByVal lastmodifiedon as DateTime?)
		With me
			._LCEnclosureId = lcenclosureid
			._LCApplicationId = lcapplicationid
			._EnclosureDoc = enclosuredoc
			._CreatedBy = createdby
			._CreatedOn = createdon
			._LastModifiedBy = lastmodifiedby
			._LastModifiedOn = lastmodifiedon
		End With
    End Sub
#End Region    
	#Region "Public Properties"	
					
	''' <summary>
	''' The metadata marks this column as the primary key, identity, auto-increment and read-only.
	''' The property is still settable, though, and a new instance holds Nothing here until
	''' something assigns it.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "LCEnclosureId", DbType:= System.Data.DbType.Int32, CoreDbType:="int", DataTypeName:= Nothing, DataType:= GetType(Integer), ColumnSize:= 4, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= False, IsPrimaryKey:= True, IsForeignKey:= False, IsUnique:= False, IsKey:= False, IsAutoIncrement:= True, IsIdentity:= True, IsReadOnly:= True, NumericScale:= 255, NumericPrecision:= 10, FkColumnName:= Nothing, FkTableName:= Nothing, HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32))> _
	Public Overridable Property LCEnclosureId() As Integer?
		Get
			Return _LCEnclosureId
		End Get
		Set
			_LCEnclosureId = value
		End Set
	End Property
	''' <summary>
	''' Declared as a non-null foreign key to LCApplicationId in LCApplication. The Integer? type
	''' still lets the object hold Nothing, and nothing here enforces the link.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "LCApplicationId", DbType:= System.Data.DbType.Int32, CoreDbType:="int", DataTypeName:= Nothing, DataType:= GetType(Integer), ColumnSize:= 4, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= False, IsPrimaryKey:= False, IsForeignKey:= True, IsUnique:= False, IsKey:= False, IsAutoIncrement:= False, IsIdentity:= False, IsReadOnly:= False, NumericScale:= 255, NumericPrecision:= 10, FkColumnName:= "LCApplicationId", FkTableName:= "LCApplication", HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32))> _
	Public Overridable Property LCApplicationId() As Integer?
		Get
			Return _LCApplicationId
		End Get
		Set
			_LCApplicationId = value
		End Set
	End Property
	''' <summary>
	''' Recorded as varchar with ColumnSize 250, but the setter does no trimming or length check.
	''' For example, a 300-character string is kept in full on the object.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "EnclosureDoc", DbType:= System.Data.DbType.String, CoreDbType:="varchar", DataTypeName:= Nothing, DataType:= GetType(String), ColumnSize:= 250, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= False, IsPrimaryKey:= False, IsForeignKey:= False, IsUnique:= False, IsKey:= False, IsAutoIncrement:= False, IsIdentity:= False, IsReadOnly:= False, NumericScale:= 255, NumericPrecision:= 255, FkColumnName:= Nothing, FkTableName:= Nothing, HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlString))> _
	Public Overridable Property EnclosureDoc() As String
		Get
			Return _EnclosureDoc
		End Get
		Set
			_EnclosureDoc = value
		End Set
	End Property
	''' <summary>
	''' Declared non-null in the metadata, like CreatedOn. Unlike the LastModified pair below, it
	''' has no AllowDbNull of True.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "CreatedBy", DbType:= System.Data.DbType.Int32, CoreDbType:="int", DataTypeName:= Nothing, DataType:= GetType(Integer), ColumnSize:= 4, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= False, IsPrimaryKey:= False, IsForeignKey:= False, IsUnique:= False, IsKey:= False, IsAutoIncrement:= False, IsIdentity:= False, IsReadOnly:= False, NumericScale:= 255, NumericPrecision:= 10, FkColumnName:= Nothing, FkTableName:= Nothing, HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32))> _
	Public Overridable Property CreatedBy() As Integer?
		Get
			Return _CreatedBy
		End Get
		Set
			_CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' Metadata gives datetime with precision 23 and scale 3. The in-memory DateTime? keeps
	''' whatever value it is given, with no rounding here.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "CreatedOn", DbType:= System.Data.DbType.DateTime, CoreDbType:="datetime", DataTypeName:= Nothing, DataType:= GetType(DateTime), ColumnSize:= 8, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= False, IsPrimaryKey:= False, IsForeignKey:= False, IsUnique:= False, IsKey:= False, IsAutoIncrement:= False, IsIdentity:= False, IsReadOnly:= False, NumericScale:= 3, NumericPrecision:= 23, FkColumnName:= Nothing, FkTableName:= Nothing, HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlDateTime))> _
	Public Overridable Property CreatedOn() As DateTime?
		Get
			Return _CreatedOn
		End Get
		Set
			_CreatedOn = value
		End Set
	End Property
	''' <summary>
	''' This column and LastModifiedOn are the only ones whose metadata allows database nulls, so
	''' Nothing is a legitimate stored value for them.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "LastModifiedBy", DbType:= System.Data.DbType.Int32, CoreDbType:="int", DataTypeName:= Nothing, DataType:= GetType(Integer), ColumnSize:= 4, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= True, IsPrimaryKey:= False, IsForeignKey:= False, IsUnique:= False, IsKey:= False, IsAutoIncrement:= False, IsIdentity:= False, IsReadOnly:= False, NumericScale:= 255, NumericPrecision:= 10, FkColumnName:= Nothing, FkTableName:= Nothing, HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32))> _
	Public Overridable Property LastModifiedBy() As Integer?
		Get
			Return _LastModifiedBy
		End Get
		Set
			_LastModifiedBy = value
		End Set
	End Property
	''' <summary>
	''' Nullable in the metadata, the same as LastModifiedBy, and it is set only through this
	''' property or the full constructor.
	''' </summary>
	<AdDbColumnInfo(ColumnName:= "LastModifiedOn", DbType:= System.Data.DbType.DateTime, CoreDbType:="datetime", DataTypeName:= Nothing, DataType:= GetType(DateTime), ColumnSize:= 8, ColumnDescription:= Nothing, ColumnOrdinal:= 0, AllowDbNull:= True, IsPrimaryKey:= False, IsForeignKey:= False, IsUnique:= False, IsKey:= False, IsAutoIncrement:= False, IsIdentity:= False, IsReadOnly:= False, NumericScale:= 3, NumericPrecision:= 23, FkColumnName:= Nothing, FkTableName:= Nothing, HasDefaultValue:= False, DefaultValue:= Nothing, ProviderSpecificDataType:= GetType(SqlTypes.SqlDateTime))> _
	Public Overridable Property LastModifiedOn() As DateTime?
		Get
			Return _LastModifiedOn
		End Get
		Set
			_LastModifiedOn = value
		End Set
	End Property
#End Region 

			

#Region "Private Members"
	''' <summary>
	''' The backing fields are the only state in the class. The nullable value types and the String
	''' all start as Nothing until they are assigned.
	''' </summary>
	Private _LCEnclosureId As Integer?
	Private _LCApplicationId As Integer?
	Private _EnclosureDoc As String
	Private _CreatedBy As Integer?
	Private _CreatedOn As DateTime?
	Private _LastModifiedBy As Integer?
	Private _LastModifiedOn As DateTime?
	
#End Region

End Class 'End of class LCEnclosure
End Namespace
