' Holds one cooperative configuration record as a plain data object: a key, links to a cooperative
' and an employee, a saving amount, a date range and four audit fields. Each value lives in a
' private nullable field, exposed through an Overridable property whose getter and setter pass it
' through unchanged, so nothing here validates or converts data. Each property carries an
' AdDbColumnInfo attribute describing its database column: name, type, size, key and foreign-key
' links, and nullability. An instance is filled either property by property or all at once through
' the ten-argument constructor. No member depends on another, so calls may come in any order.
Namespace Model
Public Class s_CooperativeConfiguration

	''' <summary>
	''' Backing field for the key; it stays Nothing until a value is assigned, as for a record built
	''' with the parameterless constructor.
	''' </summary>
	Private _CoopertiveconfigurationID as Integer?
	''' <summary>
	''' The metadata marks this column as primary key, identity, auto-increment and read-only, so
	''' the database generates its value; the setter below still accepts any value without checking.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoopertiveconfigurationID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CoopertiveconfigurationID() As Integer?
		Get
			Return _CoopertiveconfigurationID 
		End Get
		Set(ByVal Value As Integer?)
			_CoopertiveconfigurationID = value
		End Set
	End Property
	Private _CoopertiveId as Integer?
	''' <summary>
	''' Declared as a foreign key to CoopertiveID in s_CooperativeMast, with AllowDbNull false; the
	''' property type is still Integer?, so it admits Nothing, which the column does not.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoopertiveId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="CoopertiveID", FkTableName:="s_CooperativeMast", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CoopertiveId() As Integer?
		Get
			Return _CoopertiveId 
		End Get
		Set(ByVal Value As Integer?)
			_CoopertiveId = value
		End Set
	End Property
	Private _EmployeeId as Integer?
	''' <summary>
	''' Foreign key to EmployeeId in h_Employee, with the same split between a non-null column and a
	''' nullable property.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property EmployeeId() As Integer?
		Get
			Return _EmployeeId 
		End Get
		Set(ByVal Value As Integer?)
			_EmployeeId = value
		End Set
	End Property
	Private _SavingAmount as Decimal?
	''' <summary>
	''' Maps the SQL money column (8 bytes, precision 19) onto Decimal; the setter does no rounding,
	''' so a value keeps its full Decimal precision while held here.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SavingAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property SavingAmount() As Decimal?
		Get
			Return _SavingAmount 
		End Get
		Set(ByVal Value As Decimal?)
			_SavingAmount = value
		End Set
	End Property
	''' <summary>
	''' Start of the period; nothing in the class checks that it lies before ToDate, so a pair with
	''' ToDate earlier than FromDate is stored as given.
	''' </summary>
	Private _FromDate as DateTime?
	''' <summary>
	''' The datetime column has precision 23 and scale 3, three fractional-second digits, while a
	''' .NET DateTime carries finer ticks than that.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property FromDate() As DateTime?
		Get
			Return _FromDate 
		End Get
		Set(ByVal Value As DateTime?)
			_FromDate = value
		End Set
	End Property
	''' <summary>
	''' End of the period, paired with FromDate above; both columns are non-null, yet both
	''' properties accept Nothing.
	''' </summary>
	Private _ToDate as DateTime?
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property ToDate() As DateTime?
		Get
			Return _ToDate 
		End Get
		Set(ByVal Value As DateTime?)
			_ToDate = value
		End Set
	End Property
	''' <summary>
	''' The four audit fields from here on differ from those above in that their columns allow NULL,
	''' so Nothing here matches a valid stored state.
	''' </summary>
	Private _CreatedBy as Integer?
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Integer?
		Get
			Return _CreatedBy 
		End Get
		Set(ByVal Value As Integer?)
			_CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' Creation timestamp; no code here fills it in, so it holds whatever the caller or the
	''' constructor supplied.
	''' </summary>
	Private _CreatedOn as DateTime?
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As DateTime?
		Get
			Return _CreatedOn 
		End Get
		Set(ByVal Value As DateTime?)
			_CreatedOn = value
		End Set
	End Property
	Private _LastModifyBy as Integer?
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifyBy() As Integer?
		Get
			Return _LastModifyBy 
		End Get
		Set(ByVal Value As Integer?)
			_LastModifyBy = value
		End Set
	End Property
	''' <summary>
	''' Last-change timestamp, paired with LastModifyBy; the two are independent fields, so setting
	''' one does not touch the other.
	''' </summary>
	Private _LastModifiedOn as DateTime?
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As DateTime?
		Get
			Return _LastModifiedOn 
		End Get
		Set(ByVal Value As DateTime?)
			_LastModifiedOn = value
		End Set
	End Property


	#Region "Public Constructors"
	''' <summary>
	''' Leaves every field Nothing, so an instance built this way reports no key, links, amount or
	''' dates until its properties are set.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments follow the order the fields are declared in. Because several share a type,
	''' swapping two Integer? arguments (for example createdby and lastmodifyby) or two DateTime?
	''' arguments still compiles and silently mixes up the values.
	''' </summary>
	Public Sub New(Byval coopertiveconfigurationid As Integer?, Byval coopertiveid As Integer?, Byval employeeid As Integer?, Byval savingamount As Decimal?, Byval fromdate As DateTime?, Byval todate As DateTime?, Byval createdby As Integer?, Byval createdon As DateTime?, Byval lastmodifyby As Integer?, Byval lastmodifiedon As DateTime?) 
		' Assigns the backing fields directly rather than through the properties, so any setter
		' override in a derived class does not run during construction.
		Me._CoopertiveconfigurationID = coopertiveconfigurationid
		Me._CoopertiveId = coopertiveid
		Me._EmployeeId = employeeid
		Me._SavingAmount = savingamount
		Me._FromDate = fromdate
		Me._ToDate = todate
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifyBy = lastmodifyby
		Me._LastModifiedOn = lastmodifiedon
	End Sub


	#End Region

End Class

End Namespace
