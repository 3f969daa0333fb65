' Holds one account lock details record as plain in-memory values: an identity key, the account,
' user and branch it concerns, an operation description, a binary row version, and audit fields
' for creation and last change. Each property reads and writes only its own private field, with no
' checks or conversion. The AdDbColumnInfo attribute on each property describes the matching
' column's name, type, size and key or null flags for code that reads the attributes through
' reflection. An object is filled either one property at a time through the setters or all at once
' through the ten-argument constructor.
Namespace Model
''' <summary>
''' All properties are Overridable, so a derived class can replace any getter or setter. The base
''' versions only store and return the backing field.
''' </summary>
Public Class b_AccountLockDetails
	
	#Region "ModelProperties"
	''' <summary>
	''' Nullable, so an object can exist before a key value is known. The attribute marks this
	''' column as identity, auto-increment, primary key and read-only, but the setter still stores
	''' whatever value it is given.
	''' </summary>
	Private _AccountLockDetailsId As Nullable(Of Integer)
	''' <summary>
	''' Summary for AccountLockDetailsId
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountLockDetailsId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, IsPrimaryKey:=True, IsReadOnly:=True, DataType:=GetType(Integer), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountLockDetailsId() As Nullable(Of Integer)
		Get
			Return Me._AccountLockDetailsId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._AccountLockDetailsId = value
		End Set
	End Property
	
	''' <summary>
	''' The attribute records a foreign key to the AccountId column of b_Account. The property holds
	''' only the number and loads nothing from that table.
	''' </summary>
	Private _AccountId As Nullable(Of Integer)
	''' <summary>
	''' Summary for AccountId
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Integer), IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountId() As Nullable(Of Integer)
		Get
			Return Me._AccountId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._AccountId = value
		End Set
	End Property
	
	''' <summary>
	''' Decimal matches the numeric column with precision 18 and scale 0. For example, 123456 fits,
	''' but 12.5 has a fraction that a scale of 0 cannot keep. The setter stores either value
	''' unchanged. The attribute records a foreign key to a_User.
	''' </summary>
	Private _UserId As Nullable(Of Decimal)
	''' <summary>
	''' Summary for UserId
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="UserId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Decimal), IsForeignKey:=True, FkColumnName:="UserId", FkTableName:="a_User", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
	Public Overridable Property UserId() As Nullable(Of Decimal)
		Get
			Return Me._UserId
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._UserId = value
		End Set
	End Property
	
	''' <summary>
	''' Unlike AccountId and UserId, the attribute gives BranchId no foreign-key entry, so any
	''' integer is stored as is.
	''' </summary>
	Private _BranchId As Nullable(Of Integer)
	''' <summary>
	''' Summary for BranchId
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BranchId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Integer), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property BranchId() As Nullable(Of Integer)
		Get
			Return Me._BranchId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._BranchId = value
		End Set
	End Property
	
	''' <summary>
	''' The attribute describes a varchar column of size 100. The setter accepts a string of any
	''' length, and also Nothing.
	''' </summary>
	Private _OperationDescription As String
	''' <summary>
	''' Summary for OperationDescription
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="OperationDescription", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property OperationDescription() As String
		Get
			Return Me._OperationDescription
		End Get
		Set(ByVal value As String)
			Me._OperationDescription = value
		End Set
	End Property
	
	''' <summary>
	''' The attribute maps this to an 8-byte SQL Server timestamp column and marks it unique and
	''' read-only.
	''' </summary>
	Private _TimeStamp() As Byte
	''' <summary>
	''' Summary for TimeStamp
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Binary, ColumnDescription:="", ColumnName:="TimeStamp", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=True, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=True, DataType:=GetType(Byte()), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBinary), CoreDbType:="timestamp")> _
	Public Overridable Property [TimeStamp]() As Byte()
		Get
			' Returns the stored array itself, not a copy, so a caller that edits its elements
			' changes this object's value.
			Return Me._TimeStamp
		End Get
		Set(ByVal value As Byte())
			' Keeps the caller's array reference, so later edits to that array show through this
			' property.
			Me._TimeStamp = value
		End Set
	End Property
	
	''' <summary>
	''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are the only columns whose
	''' attributes set AllowDbNull to True. Here, Nothing stands for a database null, while the
	''' other properties are typed Nullable even though their columns are not.
	''' </summary>
	Private _CreatedBy As Nullable(Of Integer)
	''' <summary>
	''' Summary for CreatedBy
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Integer), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._CreatedBy = value
		End Set
	End Property
	
	''' <summary>
	''' The attribute gives the datetime column a scale of 3, which is millisecond precision, while
	''' a .NET Date holds finer ticks.
	''' </summary>
	Private _CreatedOn As Nullable(Of Date)
	''' <summary>
	''' Summary for CreatedOn
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Date), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of Date)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Nullable(Of Date))
			Me._CreatedOn = value
		End Set
	End Property
	
	Private _LastModifiedBy As Nullable(Of Integer)
	''' <summary>
	''' Summary for LastModifiedBy
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Integer), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._LastModifiedBy = value
		End Set
	End Property
	
	Private _LastModifiedOn As Nullable(Of Date)
	''' <summary>
	''' Summary for LastModifiedOn
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, DataType:=GetType(Date), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of Date)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of Date))
			Me._LastModifiedOn = value
		End Set
	End Property
	#End Region
	
	#Region "Constructors"
	''' <summary>
	''' Leaves every field at its default, which is Nothing for each Nullable, the string and the
	''' byte array, ready to be set through the properties.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Parameters follow the order of the properties. Five of them are Nullable(Of Integer) and two
	''' are Nullable(Of Date), so passing, say, branchid in the accountid position still compiles
	''' and silently fills the wrong field.
	''' </summary>
	Public Sub New(ByVal accountlockdetailsid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal userid As Nullable(Of Decimal), ByVal branchid As Nullable(Of Integer), ByVal operationdescription As String, ByVal timestamp() As Byte, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
		Me._AccountLockDetailsId = accountlockdetailsid
		Me._AccountId = accountid
		Me._UserId = userid
		Me._BranchId = branchid
		Me._OperationDescription = operationdescription
		' Stores the array reference directly, just as the TimeStamp setter does, so caller and
		' object share one array.
		Me._TimeStamp = timestamp
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub
	#End Region
	
End Class
End Namespace
