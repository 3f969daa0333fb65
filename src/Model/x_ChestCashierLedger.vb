' Holds one ledger entry as a set of nullable values, one private field per column, with each
' public property tagged by an attribute that records the column name, SQL type, nullability and
' key role it corresponds to. There is no logic beyond storing values. An instance is either built
' empty and filled through its setters, or filled in one step by the fifteen-argument constructor.
' The getters and setters share only the private fields, so a value set through a property or the
' constructor is exactly what the matching getter returns.
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can change how any single value is read or
''' stored without touching the fields declared here.
''' </summary>
Public Class x_ChestCashierLedger
''' <summary>
''' Each field is Nullable so an unset value (HasValue False) can be told apart from a real zero,
''' False or minimum date, for columns that allow DBNull and for those that do not.
''' </summary>
Private _ChestCashierLedgerId As Nullable(Of Integer)
Private _OrgElementId As Nullable(Of Integer)
Private _CashierId As Nullable(Of Integer)
Private _TransactionNumber As Nullable(Of Integer)
Private _TransactionDate As Nullable(Of DateTime)
''' <summary>
''' Kept as a nullable Boolean to match its bit column, so it has three states: True, False or not
''' set.
''' </summary>
Private _TransactionType As Nullable(Of Boolean)
''' <summary>
''' Decimal is used because the column is SQL money, so amounts keep exact fractional digits instead
''' of the rounding error a floating-point type would add.
''' </summary>
Private _TransactionAmount As Nullable(Of Decimal)
Private _EnteredBy As Nullable(Of Integer)
Private _PassedBy As Nullable(Of Integer)
Private _CreatedBy As Nullable(Of Integer)
Private _CreatedOn As Nullable(Of DateTime)
Private _LastModifiedBy As Nullable(Of Integer)
Private _LastModifiedOn As Nullable(Of DateTime)
''' <summary>
''' Plain nullable integer; its column metadata marks no foreign key.
''' </summary>
Private _AccountHeadId As Nullable(Of Integer)
''' <summary>
''' The lower-case leading letter matches the column name "accountId" recorded in the property's
''' attribute.
''' </summary>
Private _accountId As Nullable(Of Integer)
	''' <summary>
	''' Leaves every field as Nothing, so each HasValue is False until a setter or the other
	''' constructor fills it.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Arguments are positional and their order follows the fields' declaration order. Eleven of
	''' them are Nullable(Of Integer), so swapping two of those still compiles and silently stores
	''' each value in the wrong field.
	''' </summary>
	Public Sub New(ByVal chestcashierledgerid As Nullable(Of Integer),ByVal orgelementid As Nullable(Of Integer),ByVal cashierid As Nullable(Of Integer),ByVal transactionnumber As Nullable(Of Integer),ByVal transactiondate As Nullable(Of DateTime),ByVal transactiontype As Nullable(Of Boolean),ByVal transactionamount As Nullable(Of Decimal),ByVal enteredby As Nullable(Of Integer),ByVal passedby As Nullable(Of Integer),ByVal createdby As Nullable(Of Integer),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifiedby As Nullable(Of Integer),ByVal lastmodifiedon As Nullable(Of DateTime),ByVal accountheadid As Nullable(Of Integer),ByVal accountid As Nullable(Of Integer))
		' Assigns the identity value as given; for a record not yet stored this would normally be
		' Nothing, because the column metadata marks it as generated by the database.
		_ChestCashierLedgerId = chestcashierledgerid
		_OrgElementId = orgelementid
		_CashierId = cashierid
		_TransactionNumber = transactionnumber
		_TransactionDate = transactiondate
		_TransactionType = transactiontype
		_TransactionAmount = transactionamount
		_EnteredBy = enteredby
		_PassedBy = passedby
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
		_AccountHeadId = accountheadid
		_accountId = accountid
	End Sub
	
	''' <summary>
	''' Metadata marks this as the primary key, an identity, auto-incremented and read-only, yet the
	''' setter still accepts any value, so keeping it unchanged after the database assigns it is up
	''' to callers.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChestCashierLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property ChestCashierLedgerId() As Nullable(Of Integer)

		Get
			Return _ChestCashierLedgerId
		End Get

		Set( ByVal value As Nullable(Of Integer))
			' VB identifiers are case-insensitive, so Value here is the setter parameter value;
			' this holds for every setter in the class.
			_ChestCashierLedgerId = Value
		End Set

	End Property

	''' <summary>
	''' The only property whose metadata names a foreign key: it points at OrgElementId in
	''' g_OrgElement and the column does not allow DBNull, so a row needs a value that exists in
	''' that table.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property OrgElementId() As Nullable(Of Integer)

		Get
			Return _OrgElementId
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_OrgElementId = Value
		End Set

	End Property

	''' <summary>
	''' Its column allows DBNull, so leaving it as Nothing is valid for storage.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property CashierId() As Nullable(Of Integer)

		Get
			Return _CashierId
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_CashierId = Value
		End Set

	End Property

	''' <summary>
	''' No uniqueness is recorded for this column (IsUnique False), so nothing here stops two
	''' entries from sharing a number.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property TransactionNumber() As Nullable(Of Integer)

		Get
			Return _TransactionNumber
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_TransactionNumber = Value
		End Set

	End Property

	''' <summary>
	''' Its datetime column does not allow DBNull, so an entry needs this set before it is written;
	''' SQL datetime keeps a narrower range than .NET DateTime.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property TransactionDate() As Nullable(Of DateTime)

		Get
			Return _TransactionDate
		End Get

		Set( ByVal value As Nullable(Of DateTime))
			_TransactionDate = Value
		End Set

	End Property

	''' <summary>
	''' Not-null bit column: a row needs True or False here, and Nothing does not satisfy the
	''' recorded metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
	Public Overridable Property TransactionType() As Nullable(Of Boolean)

		Get
			Return _TransactionType
		End Get

		Set( ByVal value As Nullable(Of Boolean))
			_TransactionType = Value
		End Set

	End Property

	''' <summary>
	''' Column type is money with SqlMoney as provider type and a precision of 19; it does not allow
	''' DBNull, so every entry needs an amount.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>  _
	Public Overridable Property TransactionAmount() As Nullable(Of Decimal)

		Get
			Return _TransactionAmount
		End Get

		Set( ByVal value As Nullable(Of Decimal))
			_TransactionAmount = Value
		End Set

	End Property

	''' <summary>
	''' Column does not allow DBNull, so every entry needs this value set.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property EnteredBy() As Nullable(Of Integer)

		Get
			Return _EnteredBy
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_EnteredBy = Value
		End Set

	End Property

	''' <summary>
	''' Unlike EnteredBy, this column allows DBNull, so an entry may be stored with this still
	''' unset.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property PassedBy() As Nullable(Of Integer)

		Get
			Return _PassedBy
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_PassedBy = Value
		End Set

	End Property

	''' <summary>
	''' The audit columns CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow DBNull,
	''' and nothing in this class fills them in on its own.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property CreatedBy() As Nullable(Of Integer)

		Get
			Return _CreatedBy
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_CreatedBy = Value
		End Set

	End Property

	''' <summary>
	''' Stored as datetime (precision 23, scale 3), so fractions of a second beyond what that type
	''' keeps may not survive a round trip through the column.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)

		Get
			Return _CreatedOn
		End Get

		Set( ByVal value As Nullable(Of DateTime))
			_CreatedOn = Value
		End Set

	End Property

	''' <summary>
	''' Set only by whatever code assigns it; no setter here updates it when another property
	''' changes.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property LastModifiedBy() As Nullable(Of Integer)

		Get
			Return _LastModifiedBy
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_LastModifiedBy = Value
		End Set

	End Property

	''' <summary>
	''' Same datetime column type as CreatedOn; nullable, so it is simply Nothing for an entry that
	''' has never been modified.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)

		Get
			Return _LastModifiedOn
		End Get

		Set( ByVal value As Nullable(Of DateTime))
			_LastModifiedOn = Value
		End Set

	End Property

	''' <summary>
	''' Nullable integer column with no recorded foreign key, so the metadata places no limit on
	''' which values it may hold.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property AccountHeadId() As Nullable(Of Integer)

		Get
			Return _AccountHeadId
		End Get

		Set( ByVal value As Nullable(Of Integer))
			_AccountHeadId = Value
		End Set

	End Property

	''' <summary>
	''' The attribute's ColumnName keeps the same lower-case spelling as the property, so the two
	''' names match exactly.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="accountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property accountId() As Nullable(Of Integer)

		Get
			Return _accountId
		End Get

		Set( ByVal value As Nullable(Of Integer))
			' As with every setter here, the value is stored without any check, so Nothing or any
			' integer is accepted.
			_accountId = Value
		End Set

	End Property


End Class

End Namespace
