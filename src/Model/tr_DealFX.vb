' Holds one row of the tr_DealFX table as a plain object: seventeen backing fields, one public
' property per field, and two constructors that either leave every field empty or fill all of them
' at once. Each property carries an AdDbColumnInfoAttribute that records the column name, database
' type, size, precision, nullability and key flags, so code that reads the attribute can map the
' object to and from the table. The getters and setters only copy values. No member validates,
' converts or relates one field to another, so any rule, such as amounts matching the rate, is not
' enforced here.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Namespace Model
' Begin Table tr_DealFX 



Public Class tr_DealFX
	Inherits AdEntity

	#Region "Model Properties"
	' Properties
	Private _DealFXId As Nullable(Of Int32)
	''' <summary>
	''' Links this row to a deal. Per the attributes below, DealId is the only field marked as a
	''' foreign key.
	''' </summary>
	Private _DealId As Nullable(Of Int32)
	Private _DealChannelId As Nullable(Of Int32)
	Private _DealMediaId As Nullable(Of Int32)
	''' <summary>
	''' The bought and sold sides are stored as separate currency-id and amount pairs. Nothing in
	''' the class requires the two currency ids to differ.
	''' </summary>
	Private _BoughtCurrencyId As Nullable(Of Int32)
	Private _BoughtAmount As Nullable(Of Decimal)
	Private _SoldCurrencyId As Nullable(Of Int32)
	Private _SoldAmount As Nullable(Of Decimal)
	''' <summary>
	''' Stored independently of both amounts. Setting BoughtAmount to 100 and SoldAmount to 80
	''' leaves ExchangeRate at whatever value it already held; no 0.8 or 1.25 is computed here.
	''' </summary>
	Private _ExchangeRate As Nullable(Of Decimal)
	''' <summary>
	''' Three-state flag: True, False, or Nothing when no value has been given.
	''' </summary>
	Private _IsReasonable As Nullable(Of Boolean)
	Private _DebitAccountId As Nullable(Of Int32)
	Private _CreditAccountId As Nullable(Of Int32)
	''' <summary>
	''' A reference type, so unlike the other fields its empty state is Nothing rather than a
	''' Nullable without a value.
	''' </summary>
	Private _Comment As String
	''' <summary>
	''' The four audit fields are plain data. No member of this class stamps them, so they stay
	''' Nothing unless a caller sets them.
	''' </summary>
	Private _CreatedBy As Nullable(Of Int32)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifiedBy As Nullable(Of Int32)
	Private _LastModifiedOn As Nullable(Of DateTime)
	#End Region   'Model Properties

	#Region "Model Methods and Constructors"

	''' <summary>
	''' Leaves all seventeen fields at their defaults. Every Nullable property then reports HasValue
	''' False, and Comment returns Nothing, until a setter fills them.
	''' </summary>
	Public Sub New() 
		
	End Sub
	
	''' <summary>
	''' Takes every column in the same order as the fields and stores each argument unchanged. There
	''' are no optional parameters, so a caller must pass Nothing explicitly for any column it has
	''' no value for.
	''' </summary>
	Public Sub New(dealfxid As Nullable(Of Int32), dealid As Nullable(Of Int32), dealchannelid As Nullable(Of Int32), dealmediaid As Nullable(Of Int32), boughtcurrencyid As Nullable(Of Int32), boughtamount As Nullable(Of Decimal), soldcurrencyid As Nullable(Of Int32), soldamount As Nullable(Of Decimal), exchangerate As Nullable(Of Decimal), isreasonable As Nullable(Of Boolean), debitaccountid As Nullable(Of Int32), creditaccountid As Nullable(Of Int32), comment As String, createdby As Nullable(Of Int32), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Int32), lastmodifiedon As Nullable(Of DateTime))
		' The assignments mirror the parameter list one to one. Adding a column means adding a
		' field, a parameter and an assignment here together; otherwise the new field stays empty
		' after construction.
		_DealFXId = dealfxid
		_DealId = dealid
		_DealChannelId = dealchannelid
		_DealMediaId = dealmediaid
		_BoughtCurrencyId = boughtcurrencyid
		_BoughtAmount = boughtamount
		_SoldCurrencyId = soldcurrencyid
		_SoldAmount = soldamount
		_ExchangeRate = exchangerate
		_IsReasonable = isreasonable
		_DebitAccountId = debitaccountid
		_CreditAccountId = creditaccountid
		_Comment = comment
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

	#End Region    'Model Methods and Constructors

	#Region "Model Properties"	
	''' <summary>
	''' The metadata marks this column as identity, auto-increment, primary key, read-only and not
	''' nullable. Yet the property keeps a public setter and a Nullable type, so an object can exist
	''' with no key value.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealFXId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property DealFXId As Nullable(Of Int32)
		Get
			' The getter copies the field to a local and returns it. Because Nullable is a value
			' type, the caller receives a copy and cannot change the field through it.
			Dim __Value As Nullable(Of Int32) = _DealFXId
			Return __Value
		End Get
		Set
			' Accepts any value, including Nothing, with no check against the read-only or
			' not-null flags in the attribute.
			_DealFXId = value
		End Set
	End Property
	
	''' <summary>
	''' Nullable in both the property and the metadata, so a row need not name a deal. The attribute
	''' gives the DealId column of tr_Deal as the referenced column. Like every property here it is
	''' Overridable, so a derived type can put its own logic in the getter or setter.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DealId", FkTableName:="tr_Deal", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property DealId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _DealId
			Return __Value
		End Get
		Set
			_DealId = value
		End Set
	End Property
	
	''' <summary>
	''' A plain integer column with no foreign-key metadata, so nothing here ties the id to another
	''' table.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealChannelId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property DealChannelId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _DealChannelId
			Return __Value
		End Get
		Set
			_DealChannelId = value
		End Set
	End Property
	
	''' <summary>
	''' Same shape as DealChannelId: a nullable int of four bytes with precision 10 and no key
	''' flags.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealMediaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property DealMediaId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _DealMediaId
			Return __Value
		End Get
		Set
			_DealMediaId = value
		End Set
	End Property
	
	''' <summary>
	''' Marked nullable with no foreign key, so the attribute alone does not connect this id to any
	''' other table.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BoughtCurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property BoughtCurrencyId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _BoughtCurrencyId
			Return __Value
		End Get
		Set
			_BoughtCurrencyId = value
		End Set
	End Property
	
	''' <summary>
	''' A decimal column recorded with size 17, precision 18 and scale 0. The setter stores the
	''' Decimal unchanged, however many fractional digits it has.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="BoughtAmount", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Decimal]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> Public Overridable Property BoughtAmount As Nullable(Of [Decimal])
		Get
			Dim __Value As Nullable(Of [Decimal]) = _BoughtAmount
			Return __Value
		End Get
		Set
			_BoughtAmount = value
		End Set
	End Property
	
	''' <summary>
	''' Mirror of BoughtCurrencyId for the sold side.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SoldCurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property SoldCurrencyId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _SoldCurrencyId
			Return __Value
		End Get
		Set
			_SoldCurrencyId = value
		End Set
	End Property
	
	''' <summary>
	''' Same decimal metadata as BoughtAmount. No sign or magnitude check is made here.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SoldAmount", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> Public Overridable Property SoldAmount As Nullable(Of [Decimal])
		Get
			Dim __Value As Nullable(Of [Decimal]) = _SoldAmount
			Return __Value
		End Get
		Set
			_SoldAmount = value
		End Set
	End Property
	
	''' <summary>
	''' Shares the decimal metadata of the two amounts: precision 18, scale 0, nullable.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ExchangeRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> Public Overridable Property ExchangeRate As Nullable(Of [Decimal])
		Get
			Dim __Value As Nullable(Of [Decimal]) = _ExchangeRate
			Return __Value
		End Get
		Set
			_ExchangeRate = value
		End Set
	End Property
	
	''' <summary>
	''' Recorded as a one-byte bit column that allows null, matching the three states of the field.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsReasonable", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> Public Overridable Property IsReasonable As Nullable(Of Boolean)
		Get
			Dim __Value As Nullable(Of Boolean) = _IsReasonable
			Return __Value
		End Get
		Set
			_IsReasonable = value
		End Set
	End Property
	
	''' <summary>
	''' The debit and credit account ids are independent nullable ints, and the class allows both to
	''' hold the same id.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DebitAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property DebitAccountId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _DebitAccountId
			Return __Value
		End Get
		Set
			_DebitAccountId = value
		End Set
	End Property
	
	''' <summary>
	''' Same metadata as DebitAccountId, with no foreign-key information.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreditAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property CreditAccountId As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _CreditAccountId
			Return __Value
		End Get
		Set
			_CreditAccountId = value
		End Set
	End Property
	
	''' <summary>
	''' The metadata gives a varchar column of size 200. The setter does not trim or truncate, so a
	''' 250-character string is held in full by the object.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Comment", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> Public Overridable Property Comment As String
		Get
			' Returns the stored reference, so an empty string and Nothing stay distinguishable.
			Dim __Value As String = _Comment
			Return __Value
		End Get
		Set
			_Comment = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int with no default value recorded in the metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property CreatedBy As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _CreatedBy
			Return __Value
		End Get
		Set
			_CreatedBy = value
		End Set
	End Property
	
	''' <summary>
	''' The metadata gives a datetime column with precision 23 and scale 3. The .NET DateTime held
	''' here can carry fractions of a second finer than three decimal digits.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> Public Overridable Property CreatedOn As Nullable(Of DateTime)
		Get
			Dim __Value As Nullable(Of DateTime) = _CreatedOn
			Return __Value
		End Get
		Set
			_CreatedOn = value
		End Set
	End Property
	
	''' <summary>
	''' Pairs with LastModifiedOn. Both change only through these setters or the full constructor.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> Public Overridable Property LastModifiedBy As Nullable(Of Int32)
		Get
			Dim __Value As Nullable(Of Int32) = _LastModifiedBy
			Return __Value
		End Get
		Set
			_LastModifiedBy = value
		End Set
	End Property
	
	''' <summary>
	''' Same datetime metadata as CreatedOn. Nothing here requires it to be later than CreatedOn.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> Public Overridable Property LastModifiedOn As Nullable(Of DateTime)
		Get
			Dim __Value As Nullable(Of DateTime) = _LastModifiedOn
			Return __Value
		End Get
		Set
			' Like every other setter, it overwrites the field with no comparison to the previous
			' value.
			_LastModifiedOn = value
		End Set
	End Property
	
	#End Region

End Class
' End Table tr_DealFX 

End Namespace
