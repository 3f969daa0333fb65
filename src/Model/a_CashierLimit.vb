' Holds one cashier-limit record as a plain data object, with each nullable backing field exposed
' through an overridable property. Each property carries an AdDbColumnInfoAttribute that describes
' its database column: name, DbType, SQL type, provider type from System.Data.SqlTypes, and key
' and null rules. Code that reads these attributes can map the object to and from table rows. The
' class itself does no database work and no checks, so values set through either constructor or a
' setter come back out unchanged.
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model
	''' <summary>
	''' The class is public and can be inherited, and every property is Overridable, so a derived
	''' class can replace any getter or setter.
	''' </summary>
	Public Class a_CashierLimit
		#Region "Member Variables"
		''' <summary>
		''' Every field is Nullable, so a new instance starts with all values as Nothing. HasValue
		''' is what tells an unset value apart from a zero amount or id.
		''' </summary>
		Private _CashierLimitId As Nullable(Of Int32)
		Private _EmployeeId As Nullable(Of Int32)
		Private _DebitLimit As Nullable(Of Decimal)
		Private _VoucherWithdrawal As Nullable(Of Decimal)
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
		Private _ChequeWithdrawal As Nullable(Of Decimal)
		#End Region
		#Region "Constructors"
		''' <summary>
		''' Leaves every field as Nothing, so the caller or a mapper must fill the properties one at
		''' a time.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Arguments are assigned in field order, with ChequeWithdrawal last even though it is a
		''' money column like DebitLimit. Swapping two Decimal or two Int32 arguments still
		''' compiles, so named arguments make calls easier to check.
		''' </summary>
		Public Sub New(ByVal cashierlimitid As Nullable(Of Int32), ByVal employeeid As Nullable(Of Int32), ByVal debitlimit As Nullable(Of Decimal), ByVal voucherwithdrawal As Nullable(Of Decimal), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), _
			 ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal chequewithdrawal As Nullable(Of Decimal))
			Me._CashierLimitId = cashierlimitid
			Me._EmployeeId = employeeid
			Me._DebitLimit = debitlimit
			Me._VoucherWithdrawal = voucherwithdrawal
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._ChequeWithdrawal = chequewithdrawal
		End Sub
		#End Region

		#Region "Public Properties"
		''' <summary>
		''' The attribute marks this column as identity, auto-increment, primary key and read-only,
		''' so its value comes from the database. The setter still accepts any value, because the
		''' attribute only describes the column and does not enforce anything.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="CashierLimitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
			IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
			CoreDbType:="int")> _
		Public Overridable Property CashierLimitId() As Nullable(Of Int32)
			Get
				Return _CashierLimitId
			End Get
			Set(value As Nullable(Of Int32))
				_CashierLimitId = value
			End Set
		End Property
		''' <summary>
		''' The attribute declares a foreign key to EmployeeId in h_Employee and sets AllowDbNull to
		''' False. The Nullable property type still lets Nothing through, so any not-null rule is
		''' left to code that reads this attribute or to the database.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
			CoreDbType:="int")> _
		Public Overridable Property EmployeeId() As Nullable(Of Int32)
			Get
				Return _EmployeeId
			End Get
			Set(value As Nullable(Of Int32))
				_EmployeeId = value
			End Set
		End Property
		''' <summary>
		''' DebitLimit maps to a not-null money column (SqlMoney, precision 19). The Decimal is
		''' stored exactly as given, with no range or sign check in this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="DebitLimit", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), _
			CoreDbType:="money")> _
		Public Overridable Property DebitLimit() As Nullable(Of Decimal)
			Get
				Return _DebitLimit
			End Get
			Set(value As Nullable(Of Decimal))
				_DebitLimit = value
			End Set
		End Property
		''' <summary>
		''' Unlike DebitLimit, this money column allows nulls, so Nothing is a valid value to
		''' persist.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="VoucherWithdrawal", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), _
			CoreDbType:="money")> _
		Public Overridable Property VoucherWithdrawal() As Nullable(Of Decimal)
			Get
				Return _VoucherWithdrawal
			End Get
			Set(value As Nullable(Of Decimal))
				_VoucherWithdrawal = value
			End Set
		End Property
		''' <summary>
		''' CreatedBy and CreatedOn, like the LastModified pair below, are nullable audit columns.
		''' Nothing in this class fills them, so whoever saves the object must set them.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
			CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(value As Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property
		''' <summary>
		''' The attribute maps this property to a datetime column through SqlDateTime, which only
		''' covers the years 1753 through 9999. A DateTime outside that range, such as
		''' DateTime.MinValue, cannot be stored here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
			CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
		''' <summary>
		''' This is an integer user id. Unlike EmployeeId, its attribute declares no foreign key.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
			CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(value As Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property
		''' <summary>
		''' The same datetime mapping and year range as CreatedOn apply here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
			CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' This property uses the same nullable money mapping as VoucherWithdrawal.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="ChequeWithdrawal", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), _
			CoreDbType:="money")> _
		Public Overridable Property ChequeWithdrawal() As Nullable(Of Decimal)
			Get
				Return _ChequeWithdrawal
			End Get
			Set(value As Nullable(Of Decimal))
				_ChequeWithdrawal = value
			End Set
		End Property
		#End Region

	End Class

End Namespace
