' Holds one row of the x_ledgerCurrency table in memory as a plain data object: eighteen private
' Nullable fields, each exposed through an Overridable property whose AdDbColumnInfoAttribute
' records the column name, database type, size, precision and nullability. Data goes in either
' through the parameterless constructor followed by property sets, or all at once through the
' positional constructor, and comes out through the getters. No member reads another, so
' properties can be set in any order and no call order is required. The class does no validation
' or conversion of its own, so any column constraint exists here only as attribute metadata.
' Option Strict Off lets this file use implicit narrowing conversions and late binding without
' compile errors.
Option Strict Off

#Region " --AD Namespace import--"
Imports System
Imports System.Data
Imports System.Data.SqlTypes
#End Region

#Region " --AD Class--"
Namespace Model
 
''' <summary>
'''Description:  x_ledgerCurrency - entity class for the database table '.x_ledgerCurrency'
''' </summary>
Public Class x_ledgerCurrency : Inherits AdEntity 


#Region " --Attributes--"
    ''' <summary>
    ''' Every backing field is a Nullable value type and starts without a value, so HasValue tells
    ''' an unset column apart from a stored zero; a new instance reports LedgerCurrencyId.HasValue
    ''' as False rather than holding 0.
    ''' </summary>
    Private _LedgerCurrencyId As System.Nullable(Of Integer)
    Private _LedgerId As System.Nullable(Of Integer)
    Private _CurrencyId As System.Nullable(Of Integer)
    ''' <summary>
    ''' CurrencyRate, CurrencyAmount and TrAmount use System.Decimal, which keeps decimal fractions
    ''' exactly instead of approximating them the way Double would.
    ''' </summary>
    Private _CurrencyRate As System.Nullable(Of Decimal)
    Private _CurrencyAmount As System.Nullable(Of Decimal)
    Private _AccountHeadId As System.Nullable(Of Integer)
    Private _AccountId As System.Nullable(Of Integer)
    Private _TrType As System.Nullable(Of Integer)
    ''' <summary>
    ''' The three DateTime fields hold .NET DateTime values, whose range is wider than SqlDateTime,
    ''' the provider type named in their column metadata.
    ''' </summary>
    Private _TrDate As System.Nullable(Of DateTime)
    Private _TrAmount As System.Nullable(Of Decimal)
    Private _Source As System.Nullable(Of Integer)
    Private _EnteredBy As System.Nullable(Of Integer)
    Private _PassedBy As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _DealId As System.Nullable(Of Integer)
#End Region

#Region " --Constructors--"

	''' <summary>
	''' Leaves all eighteen fields without a value; callers then fill the row through the property
	''' setters, one at a time and in any order.
	''' </summary>
	Public Sub New()
		' Nothing to construct
	End Sub

	''' <summary>
	''' Arguments are positional and follow the field order; since many neighbouring parameters
	''' share the type Nullable(Of Integer), swapping two of them, such as accountheadid and
	''' accountid, still compiles and stores each value in the other column.
	''' </summary>
	Public Sub New( _
ByVal ledgercurrencyid As System.Nullable(Of Integer), _
ByVal ledgerid As System.Nullable(Of Integer), _
ByVal currencyid As System.Nullable(Of Integer), _
ByVal currencyrate As System.Nullable(Of Decimal), _
ByVal currencyamount As System.Nullable(Of Decimal), _
ByVal accountheadid As System.Nullable(Of Integer), _
ByVal accountid As System.Nullable(Of Integer), _
ByVal trtype As System.Nullable(Of Integer), _
ByVal trdate As System.Nullable(Of DateTime), _
ByVal tramount As System.Nullable(Of Decimal), _
ByVal source As System.Nullable(Of Integer), _
ByVal enteredby As System.Nullable(Of Integer), _
ByVal passedby As System.Nullable(Of Integer), _
ByVal createdby As System.Nullable(Of Integer), _
ByVal createdon As System.Nullable(Of DateTime), _
ByVal lastmodifiedby As System.Nullable(Of Integer), _
ByVal lastmodifiedon As System.Nullable(Of DateTime), _
ByVal dealid As System.Nullable(Of Integer) _
)
		' Passing Nothing for ledgercurrencyid leaves the key without a value, which fits its
		' metadata as an identity, auto-increment column.
		Me._LedgerCurrencyId = ledgercurrencyid
		Me._LedgerId = ledgerid
		Me._CurrencyId = currencyid
		Me._CurrencyRate = currencyrate
		Me._CurrencyAmount = currencyamount
		Me._AccountHeadId = accountheadid
		Me._AccountId = accountid
		Me._TrType = trtype
		Me._TrDate = trdate
		Me._TrAmount = tramount
		Me._Source = source
		Me._EnteredBy = enteredby
		Me._PassedBy = passedby
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		' Each argument is stored as given; nothing here checks that the columns marked not
		' nullable, such as TrType, TrDate or TrAmount, actually received a value.
		Me._DealId = dealid
	End Sub

#End Region

#Region " -- Public Properties--"

	''' <summary>
	''' Metadata marks this column as primary key, identity, auto-increment, read-only and not
	''' nullable, yet the property type stays Nullable and the setter below assigns whatever it
	''' receives; this class enforces none of those flags.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="LedgerCurrencyId", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=False, _
	  IsIdentity:=True, _
	  IsAutoIncrement:=True, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=True, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=True, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property LedgerCurrencyId() As System.Nullable(Of Integer)
		Get
			' Returns the stored Nullable as is; reading .Value on it while HasValue is False
			' throws InvalidOperationException, so callers check HasValue first.
			Return _LedgerCurrencyId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			' Plain assignment: a value written here replaces the key with no check against the
			' identity or read-only flags above.
			_LedgerCurrencyId = Value
		End Set
	End Property

	''' <summary>
	''' IsForeignKey is False and FkColumnName and FkTableName are Nothing, so this attribute
	''' records no link from LedgerId to any other table.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="LedgerId", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property LedgerId() As System.Nullable(Of Integer)
		Get
			Return _LedgerId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_LedgerId = Value
		End Set
	End Property

	''' <summary>
	''' Integer columns all share ColumnSize 4 and NumericPrecision 10, matching a 32-bit int whose
	''' largest value, 2147483647, has ten digits.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="CurrencyId", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property CurrencyId() As System.Nullable(Of Integer)
		Get
			Return _CurrencyId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_CurrencyId = Value
		End Set
	End Property

	''' <summary>
	''' Precision 18 and scale 0 describe a decimal column of up to 18 digits with no digits after
	''' the decimal point.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Decimal, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="CurrencyRate", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=17, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Decimal), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=18, _
	  NumericScale:=0, _
	  ProviderSpecificDataType:=GetType(SqlDecimal), _
	  CoreDbType:="decimal")> _
	Public Overridable Property CurrencyRate() As System.Nullable(Of Decimal)
		Get
			Return _CurrencyRate
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			_CurrencyRate = Value
		End Set
	End Property

	''' <summary>
	''' CurrencyAmount carries the same metadata as CurrencyRate, and both allow null, unlike
	''' TrAmount further down.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Decimal, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="CurrencyAmount", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=17, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Decimal), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=18, _
	  NumericScale:=0, _
	  ProviderSpecificDataType:=GetType(SqlDecimal), _
	  CoreDbType:="decimal")> _
	Public Overridable Property CurrencyAmount() As System.Nullable(Of Decimal)
		Get
			Return _CurrencyAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			_CurrencyAmount = Value
		End Set
	End Property

	''' <summary>
	''' AccountHeadId and AccountId are separate nullable columns with identical metadata, so either
	''' may be set without the other; nothing in this class ties them together.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="AccountHeadId", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
		Get
			Return _AccountHeadId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_AccountHeadId = Value
		End Set
	End Property

	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="AccountId", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property AccountId() As System.Nullable(Of Integer)
		Get
			Return _AccountId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_AccountId = Value
		End Set
	End Property

	''' <summary>
	''' TrType is one of four columns whose metadata sets AllowDbNull to False; the others are
	''' LedgerCurrencyId, TrDate and TrAmount.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="TrType", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=False, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property TrType() As System.Nullable(Of Integer)
		Get
			Return _TrType
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			' The setter accepts Nothing just as readily as a number, so HasValue is the way to
			' tell whether TrType has been filled before the row is used.
			_TrType = Value
		End Set
	End Property

	''' <summary>
	''' Precision 23 and scale 3 are the metadata for a datetime column with three fractional-second
	''' digits; this column is also marked not nullable.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.DateTime, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="TrDate", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=8, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=False, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(DateTime), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=23, _
	  NumericScale:=3, _
	  ProviderSpecificDataType:=GetType(SqlDateTime), _
	  CoreDbType:="datetime")> _
	Public Overridable Property TrDate() As System.Nullable(Of DateTime)
		Get
			Return _TrDate
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			' The setter keeps the full DateTime, including its Kind and any sub-millisecond
			' ticks; nothing here trims it to the column's three fractional digits.
			_TrDate = Value
		End Set
	End Property

	''' <summary>
	''' TrAmount shares the decimal metadata of the two currency columns but differs in AllowDbNull,
	''' which is False here.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Decimal, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="TrAmount", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=17, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=False, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Decimal), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=18, _
	  NumericScale:=0, _
	  ProviderSpecificDataType:=GetType(SqlDecimal), _
	  CoreDbType:="decimal")> _
	Public Overridable Property TrAmount() As System.Nullable(Of Decimal)
		Get
			Return _TrAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			_TrAmount = Value
		End Set
	End Property

	''' <summary>
	''' Source, EnteredBy and PassedBy are plain nullable integers with no foreign-key metadata, and
	''' the class stores them without interpreting their values.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="Source", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property Source() As System.Nullable(Of Integer)
		Get
			Return _Source
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_Source = Value
		End Set
	End Property

	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="EnteredBy", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
		Get
			Return _EnteredBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_EnteredBy = Value
		End Set
	End Property

	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="PassedBy", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property PassedBy() As System.Nullable(Of Integer)
		Get
			Return _PassedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_PassedBy = Value
		End Set
	End Property

	''' <summary>
	''' CreatedBy and CreatedOn, like LastModifiedBy and LastModifiedOn, are ordinary read-write
	''' properties; nothing in this class stamps them, so they hold only what a caller assigns.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="CreatedBy", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' CreatedOn allows null in its metadata, so an instance built with the parameterless
	''' constructor reports no creation time until a caller assigns one.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.DateTime, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="CreatedOn", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=8, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(DateTime), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=23, _
	  NumericScale:=3, _
	  ProviderSpecificDataType:=GetType(SqlDateTime), _
	  CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			_CreatedOn = Value
		End Set
	End Property

	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="LastModifiedBy", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' LastModifiedOn is set independently of LastModifiedBy; assigning one leaves the other
	''' unchanged.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.DateTime, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="LastModifiedOn", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=8, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(DateTime), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=23, _
	  NumericScale:=3, _
	  ProviderSpecificDataType:=GetType(SqlDateTime), _
	  CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			_LastModifiedOn = Value
		End Set
	End Property

	''' <summary>
	''' DealId is last in both the field list and the positional constructor, and no parameter there
	''' is Optional, so a call that leaves it out does not compile; all eighteen arguments are
	''' required.
	''' </summary>
	<AdDbColumnInfoAttribute( _
	  DbType:=System.Data.DbType.Int32, _
	  ColumnDescription:=Nothing, _
	  ColumnName:="DealId", _
	  ColumnOrdinal:=0, _
	  ColumnSize:=4, _
	  IsUnique:=False, _
	  IsKey:=False, _
	  AllowDbNull:=True, _
	  IsIdentity:=False, _
	  IsAutoIncrement:=False, _
	  DataTypeName:=Nothing, _
	  DataType:=GetType(Integer), _
	  IsPrimaryKey:=False, _
	  HasDefaultValue:=False, _
	  DefaultValue:=Nothing, _
	  IsReadOnly:=False, _
	  IsForeignKey:=False, _
	  FkColumnName:=Nothing, _
	  FkTableName:=Nothing, _
	  NumericPrecision:=10, _
	  NumericScale:=255, _
	  ProviderSpecificDataType:=GetType(SqlInt32), _
	  CoreDbType:="int")> _
	Public Overridable Property DealId() As System.Nullable(Of Integer)
		Get
			Return _DealId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			' Like every other setter in the class, this one assigns directly; the setter itself
			' raises no event and performs no validation.
			_DealId = Value
		End Set
	End Property

#End Region

End Class
End Namespace
#End Region
