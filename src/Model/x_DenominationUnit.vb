Namespace Model
''' <summary>
''' Holds one row of a denomination-unit table as a plain data object. Each column is a private
''' field behind an overridable property, and the AdDbColumnInfo attribute on each property records
''' the column's name, database type, size, nullability and key role for any code that maps rows to
''' objects. No property checks or converts anything; values pass straight through to the backing
''' fields. An object is built either empty and then filled property by property, or all at once
''' with the six-argument constructor.
''' </summary>
Public Class x_DenominationUnit
	Private _DenominationUnitId As Integer?
	''' <summary>
	''' The attribute marks this column as the identity primary key and read-only, so its value is
	''' meant to come from the database. The property is nullable, so a newly built object holds
	''' Nothing here until a value is set.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="DenominationUnitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DenominationUnitId() As Integer?
		Get
			Return _DenominationUnitId
		End Get
		Set(value As Integer?)
			_DenominationUnitId = value
		End Set
	End Property

    Private _DenominationUnit As String
	''' <summary>
	''' The attribute declares a non-null varchar of at most 50 characters, but the setter does not
	''' enforce this. A Nothing or longer string is stored as given, and any check is left to
	''' whatever reads the attribute.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="DenominationUnit", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property DenominationUnit() As String
		Get
			Return _DenominationUnit
		End Get
		Set(value As String)
			_DenominationUnit = value
		End Set
	End Property

    ''' <summary>
    ''' This and the other three audit columns are declared AllowDbNull True, so Nothing is a valid
    ''' value for each of them and means the column is empty.
    ''' </summary>
    Private _CreatedBy As Integer?
	<AdDbColumnInfo(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Integer?
		Get
			Return _CreatedBy
		End Get
		Set(value As Integer?)
			_CreatedBy = value
		End Set
	End Property

    Private _CreatedOn As Date?
	''' <summary>
	''' Precision 23 and scale 3 match SQL datetime, which keeps time to the millisecond.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Date?
		Get
			Return _CreatedOn
		End Get
		Set(value As Date?)
			_CreatedOn = value
		End Set
	End Property

    Private _LastModifiedBy As Integer?
	<AdDbColumnInfo(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Integer?
		Get
			Return _LastModifiedBy
		End Get
		Set(value As Integer?)
			_LastModifiedBy = value
		End Set
	End Property

    Private _LastModifiedOn As Date?
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Date?
		Get
			Return _LastModifiedOn
		End Get
		Set(value As Date?)
			_LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' An empty constructor lets callers create the object first and set its properties afterwards;
	''' every field starts as Nothing.
	''' </summary>
	Public Sub New()
	End Sub
	''' <summary>
	''' The arguments go straight into the backing fields instead of through the properties. As a
	''' result, a subclass that overrides a property setter does not have that override run during
	''' construction. DateTime? and Date? are the same type in Visual Basic.
	''' </summary>
	Public Sub New(denominationunitid As Integer?, denominationunit As String, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
		_DenominationUnitId = denominationunitid
		_DenominationUnit = denominationunit
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub
End Class
End Namespace
