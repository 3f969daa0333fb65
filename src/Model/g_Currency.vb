' Holds one currency row's values in 24 private fields, which are nullable value types or strings,
' and exposes each through an Overridable property that reads and writes its field directly, with
' no checks or conversions. Each property carries an AdDbColumnInfo attribute whose arguments
' record the matching column's name, SQL type, size, nullability and key flags. A caller can use
' the parameterless constructor, which leaves every field Nothing. Or it can use the 24-argument
' constructor, which assigns each argument to its field in declaration order. The class inherits
' AdEntity and adds no methods beyond these constructors and properties.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent.Core

Namespace Model
''' <summary>
''' Class which represents the g_Currency table in the BANK database.
''' </summary>
Public Class g_Currency
    Inherits AdEntity

#Region "Member Variables"
    ''' <summary>
    ''' Nullable Int32, so HasValue is False on a parameterless instance. The CurrencyId attribute
    ''' lists the column as identity, auto-increment, read-only, primary key and not nullable.
    ''' </summary>
    Private _CurrencyId As Int32?
    ''' <summary>
    ''' No length check happens anywhere in this class. CurrencyCode is listed with ColumnSize 50,
    ''' yet a 60-character code assigned here is still held in full.
    ''' </summary>
    Private _CurrencyCode As String
    ''' <summary>
    ''' CountryCode and Country are both listed as nullable varchar columns of size 1000.
    ''' </summary>
    Private _CountryCode As String
    Private _Country As String
    ''' <summary>
    ''' Symbol is the only string column listed as nvarchar (Unicode). Every other string column
    ''' here is varchar.
    ''' </summary>
    Private _Symbol As String
    ''' <summary>
    ''' Kept as strings rather than numbers, so nothing here parses or checks the format of
    ''' UnicodeHex or UnicodeDecimal.
    ''' </summary>
    Private _UnicodeHex As String
    Private _UnicodeDecimal As String
    ''' <summary>
    ''' Nullable DateTime. It stays Nothing unless the constructor or setter supplies a value.
    ''' </summary>
    Private _LastFactorUpdated As DateTime?
    ''' <summary>
    ''' The lowercase first letter is kept in both the field and the property, and matches the
    ''' ColumnName string in the attribute.
    ''' </summary>
    Private _depositFactor As Decimal?
    ''' <summary>
    ''' The attribute's ColumnName is a separate string literal. Renaming this property alone would
    ''' leave the listed column name "WithdrawlFactor" unchanged.
    ''' </summary>
    Private _WithdrawlFactor As Decimal?
    Private _CurrencyDescription As String
    ''' <summary>
    ''' Nullable Int32 listed as a nullable int column. The class does not use it in any
    ''' calculation.
    ''' </summary>
    Private _RateMultiFactor As Int32?
    ''' <summary>
    ''' Despite its name this field is an Int32?, not a Decimal. Its property must be written
    ''' [Decimal] because Decimal is a Visual Basic keyword.
    ''' </summary>
    Private _Decimal As Int32?
    ''' <summary>
    ''' Nullable Int32 listed as a nullable int column. No range is enforced, so zero or negative
    ''' values are stored as given.
    ''' </summary>
    Private _BaseDays As Int32?
    ''' <summary>
    ''' IsDomestic is the only Boolean whose attribute says AllowDbNull False. IsTradingAllowed and
    ''' IsPairing allow nulls, yet all three fields start as Nothing.
    ''' </summary>
    Private _IsDomestic As Boolean?
    Private _IsTradingAllowed As Boolean?
    Private _IsPairing As Boolean?
    ''' <summary>
    ''' CreatedBy, LastModifiedBy and PassedBy are nullable ints. This class never fills them
    ''' itself; only the constructor or a setter assigns them.
    ''' </summary>
    Private _CreatedBy As Int32?
    ''' <summary>
    ''' CreatedOn, LastModifiedOn and PassedOn are nullable DateTimes listed as SQL datetime columns
    ''' with precision 23 and scale 3.
    ''' </summary>
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?
    Private _PassedBy As Int32?
    Private _PassedOn As DateTime?
    ''' <summary>
    ''' Nullable Guid, listed as a non-nullable uniqueidentifier whose attribute sets
    ''' HasDefaultValue True. The field itself still starts as Nothing.
    ''' </summary>
    Private _msrepl_tran_version As Guid?

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Constructor 
    ''' </summary>
    ''' <param name="currencyid">Value for CurrencyId</param>
    ''' <param name="currencycode">Value for CurrencyCode</param>
    ''' <param name="countrycode">Value for CountryCode</param>
    ''' <param name="country">Value for Country</param>
    ''' <param name="symbol">Value for Symbol</param>
    ''' <param name="unicodehex">Value for UnicodeHex</param>
    ''' <param name="unicodedecimal">Value for UnicodeDecimal</param>
    ''' <param name="lastfactorupdated">Value for LastFactorUpdated</param>
    ''' <param name="depositfactor">Value for depositFactor</param>
    ''' <param name="withdrawlfactor">Value for WithdrawlFactor</param>
    ''' <param name="currencydescription">Value for CurrencyDescription</param>
    ''' <param name="ratemultifactor">Value for RateMultiFactor</param>
    ''' <param name="decimal">Value for Decimal</param>
    ''' <param name="basedays">Value for BaseDays</param>
    ''' <param name="isdomestic">Value for IsDomestic</param>
    ''' <param name="istradingallowed">Value for IsTradingAllowed</param>
    ''' <param name="ispairing">Value for IsPairing</param>
    ''' <param name="createdby">Value for CreatedBy</param>
    ''' <param name="createdon">Value for CreatedOn</param>
    ''' <param name="lastmodifiedby">Value for LastModifiedBy</param>
    ''' <param name="lastmodifiedon">Value for LastModifiedOn</param>
    ''' <param name="passedby">Value for PassedBy</param>
    ''' <param name="passedon">Value for PassedOn</param>
    ''' <param name="msrepl_tran_version">Value for msrepl_tran_version</param>
    Public Sub New(currencyid As Int32?, currencycode As String, countrycode As String, country As String, symbol As String, unicodehex As String, unicodedecimal As String, lastfactorupdated As DateTime?, depositfactor As Decimal?, withdrawlfactor As Decimal?, currencydescription As String, ratemultifactor As Int32?, [decimal] As Int32?, basedays As Int32?, isdomestic As Boolean?, istradingallowed As Boolean?, ispairing As Boolean?, createdby As Int32?, createdon As DateTime?, lastmodifiedby As Int32?, lastmodifiedon As DateTime?, passedby As Int32?, passedon As DateTime?, msrepl_tran_version As Guid?)
        ' Each argument goes straight into its field with no validation. Passing Nothing for
        ' CurrencyId leaves it Nothing even though its attribute says AllowDbNull False.
        _CurrencyId = currencyid
        ' Arguments two to seven are all String. Swapping countrycode and country at a call site
        ' compiles silently and stores each value in the other field.
        _CurrencyCode = currencycode
        _CountryCode = countrycode
        _Country = country
        _Symbol = symbol
        ' unicodehex and unicodedecimal are both strings, so a call that reverses them is not
        ' caught by the compiler either.
        _UnicodeHex = unicodehex
        _UnicodeDecimal = unicodedecimal
        _LastFactorUpdated = lastfactorupdated
        ' depositfactor and withdrawlfactor are adjacent Decimal? parameters. Their order at a
        ' call site decides which factor each value lands in.
        _depositFactor = depositfactor
        _WithdrawlFactor = withdrawlfactor
        _CurrencyDescription = currencydescription
        _RateMultiFactor = ratemultifactor
        ' [decimal] is the escaped parameter name, needed because decimal is a keyword. It carries
        ' an Int32? value into _Decimal.
        _Decimal = [decimal]
        _BaseDays = basedays
        ' The three Boolean? parameters sit side by side, so argument order alone decides which
        ' flag gets True.
        _IsDomestic = isdomestic
        _IsTradingAllowed = istradingallowed
        _IsPairing = ispairing
        ' The audit arguments alternate by-user Int32? and on-date DateTime?, in the order
        ' created, last modified, passed.
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PassedBy = passedby
        _PassedOn = passedon
        ' Last of the 24 assignments. The parameter list and this body follow the field order
        ' exactly.
        _msrepl_tran_version = msrepl_tran_version
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Public property for CurrencyId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CurrencyId() As Int32?
        Get
            ' Returns the field as stored. Callers should test HasValue before reading .Value,
            ' since a parameterless instance returns Nothing here.
            Return _CurrencyId
        End Get
        Set(value As Int32?)
            ' Accepts any value, including Nothing or a new number. The IsReadOnly and IsIdentity
            ' flags in the attribute are not checked by this setter.
            _CurrencyId = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for CurrencyCode
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="CurrencyCode", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CurrencyCode() As String
        Get
            ' Returns the stored string unchanged: no trimming or case change, so "usd" and "USD"
            ' are returned as written.
            Return _CurrencyCode
        End Get
        Set(value As String)
            ' Accepts Nothing even though the attribute marks CurrencyCode as AllowDbNull False.
            _CurrencyCode = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for CountryCode
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="CountryCode", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CountryCode() As String
        Get
            ' Returns the string as stored. The attribute lists a size of 1000, the same as
            ' Country.
            Return _CountryCode
        End Get
        Set(value As String)
            ' No length or format check. Any string, including an empty one, is kept.
            _CountryCode = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for Country
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Country", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Country() As String
        Get
            ' Returns the stored country text, or Nothing if never set.
            Return _Country
        End Get
        Set(value As String)
            _Country = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for Symbol
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Symbol", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="nvarchar")> _
    Public Overridable Property Symbol() As String
        Get
            ' Returns exactly what was assigned. Multi-character symbols are held whole.
            Return _Symbol
        End Get
        Set(value As String)
            ' The nvarchar listing in the attribute is metadata only; this setter stores any
            ' string.
            _Symbol = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for UnicodeHex
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="UnicodeHex", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property UnicodeHex() As String
        Get
            ' Returns the text form; no conversion to a number happens here.
            Return _UnicodeHex
        End Get
        Set(value As String)
            _UnicodeHex = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for UnicodeDecimal
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="UnicodeDecimal", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property UnicodeDecimal() As String
        Get
            ' Same as UnicodeHex: a plain string returned without parsing.
            Return _UnicodeDecimal
        End Get
        Set(value As String)
            _UnicodeDecimal = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for LastFactorUpdated
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastFactorUpdated", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastFactorUpdated() As DateTime?
        Get
            ' Returns the full DateTime, including any sub-millisecond ticks that were assigned.
            ' The attribute's scale of 3 does not trim them here.
            Return _LastFactorUpdated
        End Get
        Set(value As DateTime?)
            ' Accepts Nothing, which the attribute permits for LastFactorUpdated.
            _LastFactorUpdated = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for depositFactor
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="depositFactor", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=38, NumericScale:=10, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Public Overridable Property depositFactor() As Decimal?
        Get
            ' The attribute lists decimal precision 38 and scale 10. A value such as
            ' 0.12345678912, with 11 decimal places, is held exactly here because no rounding is
            ' done in this getter or its setter.
            Return _depositFactor
        End Get
        Set(value As Decimal?)
            ' Stores the factor without range checks, so zero or negative values pass through.
            _depositFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for WithdrawlFactor
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="WithdrawlFactor", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=38, NumericScale:=10, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Public Overridable Property WithdrawlFactor() As Decimal?
        Get
            ' Shares the decimal metadata of depositFactor: precision 38, scale 10, nullable.
            Return _WithdrawlFactor
        End Get
        Set(value As Decimal?)
            ' Plain assignment. No relationship between the two factors is enforced.
            _WithdrawlFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for CurrencyDescription
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="CurrencyDescription", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CurrencyDescription() As String
        Get
            ' Returns the description as stored. The attribute lists a varchar of size 200.
            Return _CurrencyDescription
        End Get
        Set(value As String)
            _CurrencyDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for RateMultiFactor
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RateMultiFactor", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property RateMultiFactor() As Int32?
        Get
            ' Returns the nullable int as stored. It is not applied to any value in this class.
            Return _RateMultiFactor
        End Get
        Set(value As Int32?)
            ' Accepts any Int32 or Nothing.
            _RateMultiFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for Decimal
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Decimal", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property [Decimal]() As Int32?
        Get
            ' Although named Decimal, the value is an Int32?. Reading it as a decimal number
            ' requires an explicit conversion by the caller.
            Return _Decimal
        End Get
        Set(value As Int32?)
            ' Stores any Int32, including negative numbers; no range check.
            _Decimal = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for BaseDays
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BaseDays", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BaseDays() As Int32?
        Get
            ' Returns the stored day count, or Nothing. No default is substituted.
            Return _BaseDays
        End Get
        Set(value As Int32?)
            _BaseDays = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for IsDomestic
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsDomestic", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsDomestic() As Boolean?
        Get
            ' Returns Nothing on a fresh instance even though the attribute lists the column as
            ' not nullable.
            Return _IsDomestic
        End Get
        Set(value As Boolean?)
            ' Accepts True, False or Nothing without checking.
            _IsDomestic = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for IsTradingAllowed
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsTradingAllowed", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsTradingAllowed() As Boolean?
        Get
            ' Three-state value: True, False or Nothing. A caller testing it with If must handle
            ' Nothing, for example with GetValueOrDefault.
            Return _IsTradingAllowed
        End Get
        Set(value As Boolean?)
            _IsTradingAllowed = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for IsPairing
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsPairing", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsPairing() As Boolean?
        Get
            ' Returns the stored flag; nullable like IsTradingAllowed.
            Return _IsPairing
        End Get
        Set(value As Boolean?)
            _IsPairing = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for CreatedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            ' Returns the stored user number; the class does not set it on creation.
            Return _CreatedBy
        End Get
        Set(value As Int32?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for CreatedOn
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            ' Returns the stored timestamp; nothing here fills in the current time.
            Return _CreatedOn
        End Get
        Set(value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for LastModifiedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            ' Returns the stored value, which changes only when a caller assigns it.
            Return _LastModifiedBy
        End Get
        Set(value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for LastModifiedOn
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            ' Setting other properties does not update this timestamp; a caller must assign it
            ' explicitly.
            Return _LastModifiedOn
        End Get
        Set(value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for PassedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassedBy() As Int32?
        Get
            ' Returns the stored number, or Nothing if never assigned.
            Return _PassedBy
        End Get
        Set(value As Int32?)
            _PassedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for PassedOn
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property PassedOn() As DateTime?
        Get
            ' Returns the stored DateTime; no pairing with PassedBy is enforced.
            Return _PassedOn
        End Get
        Set(value As DateTime?)
            _PassedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Public property for msrepl_tran_version
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Guid, ColumnDescription:=Nothing, ColumnName:="msrepl_tran_version", ColumnOrdinal:=0, ColumnSize:=16, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Guid), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlGuid), CoreDbType:="uniqueidentifier")> _
    Public Overridable Property msrepl_tran_version() As Guid?
        Get
            ' Returns Nothing until assigned, regardless of the HasDefaultValue flag in the
            ' attribute.
            Return _msrepl_tran_version
        End Get
        Set(value As Guid?)
            ' Accepts any Guid, or Nothing, without comparison to the earlier value.
            _msrepl_tran_version = value
        End Set
    End Property


#End Region

End Class
End Namespace
