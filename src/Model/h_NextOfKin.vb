' Holds one row of the h_NextOfKin table as a plain data object with no behaviour of its own. Each
' of its nine properties reads and writes its own private field directly, with no validation. An
' attribute on each property records column metadata: name, database type, size, key flags and
' foreign-key target. An object can be filled in two ways: build it with the empty constructor and
' set properties one by one, or pass all nine values to the full constructor in column order.
Imports Pelravia.Bank.Model
Imports System.Data
Namespace Model
Public Class h_NextOfKin

#Region "Properties"
	''' <summary>
	''' Metadata marks this column as the primary key, an identity, auto-incrementing and read-only.
	''' The property itself still has a public setter and accepts any value, including Nothing. On
	''' an object made with the empty constructor, HasValue stays False here until something assigns
	''' it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NextOfKinId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:= GetType(System.Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property NextOfKinId() As System.Nullable(Of Integer)
		Get
			return _NextOfKinId
		End Get
		Set
			_NextOfKinId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to EmployeeId in h_Employee. The metadata says AllowDbNull is False, but the
	''' property type is nullable and this class never checks for Nothing, so any null check has to
	''' happen outside it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
		Get
			return _EmployeeId
		End Get
		Set
			_EmployeeId = value
		End Set
	End Property

	''' <summary>
	''' Maps a varchar column of size 100. The setter neither trims nor measures the string, so a
	''' 150-character value is held unchanged, and Nothing is kept as Nothing.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
	Public Overridable Property Name() As String
		Get
			return _Name
		End Get
		Set
			_Name = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to RelationId in g_Relation. Like EmployeeId, its metadata forbids null while
	''' the property type allows it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RelationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="RelationId", FkTableName:="g_Relation", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property RelationId() As System.Nullable(Of Integer)
		Get
			return _RelationId
		End Get
		Set
			_RelationId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to AddressId in g_hoAddress, with the same nullable property and non-null
	''' metadata as the other foreign keys.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="AddressId", FkTableName:="g_hoAddress", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property AddressId() As System.Nullable(Of Integer)
		Get
			return _AddressId
		End Get
		Set
			_AddressId = value
		End Set
	End Property

	''' <summary>
	''' This and the next three audit columns are the only ones whose metadata sets AllowDbNull to
	''' True. Nothing in this class fills them automatically on creation or change.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			return _CreatedBy
		End Get
		Set
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' The datetime column carries precision 23 and scale 3 in its metadata, with SqlDateTime as
	''' the provider type, while the property holds a nullable Date.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property CreatedOn() As System.Nullable(Of Date)
		Get
			return _CreatedOn
		End Get
		Set
			_CreatedOn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			return _LastModifiedBy
		End Get
		Set
			_LastModifiedBy = value
		End Set
	End Property

	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:= GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
		Get
			return _LastModifiedOn
		End Get
		Set
			_LastModifiedOn = value
		End Set
	End Property

#End Region

#Region "Constructor"
	''' <summary>
	''' Default constructor for h_NextOfKin table.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Constructor for h_NextOfKin table.
	''' </summary>
	Public Sub New(nextofkinid As System.Nullable(Of Integer),employeeid As System.Nullable(Of Integer),name As String,relationid As System.Nullable(Of Integer),addressid As System.Nullable(Of Integer),createdby As System.Nullable(Of Integer),createdon As System.Nullable(Of Date),lastmodifiedby As System.Nullable(Of Integer),lastmodifiedon As System.Nullable(Of Date))
		' The constructor writes the backing fields rather than the properties, so a derived class
		' that overrides a setter does not see these assignments. Argument order matters and the
		' compiler will not catch swaps between the Integer? parameters. For example, New(5, 12,
		' ...) sets NextOfKinId to 5 and EmployeeId to 12, and reversing the two still compiles.
		_NextOfKinId = nextofkinid
		_EmployeeId = employeeid
		_Name = name
		_RelationId = relationid
		_AddressId = addressid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region "Data Members"
	''' <summary>
	''' Every nullable field starts as Nothing, so HasValue is False until a constructor argument or
	''' property setter supplies a value.
	''' </summary>
	Private _NextOfKinId As System.Nullable(Of Integer) 
	Private _EmployeeId As System.Nullable(Of Integer) 
	''' <summary>
	''' The only non-nullable-wrapper field; as a String it also defaults to Nothing rather than an
	''' empty value.
	''' </summary>
	Private _Name As String
	Private _RelationId As System.Nullable(Of Integer) 
	Private _AddressId As System.Nullable(Of Integer) 
	Private _CreatedBy As System.Nullable(Of Integer) 
	Private _CreatedOn As System.Nullable(Of Date) 
	Private _LastModifiedBy As System.Nullable(Of Integer) 
	Private _LastModifiedOn As System.Nullable(Of Date) 
		
#End Region
End Class
End Namespace
