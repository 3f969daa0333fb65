' Holds one tr_ClientLimit row as an AdEntity: an Amount tied to a client, optional currency and
' product ids, a FromDate/ToDate pair, and created, modified and PassedBy/PassedOn stamps. Each of
' the thirteen nullable fields sits behind an Overridable property whose AdDbColumnInfoAttribute
' records the column's SQL type, nullability and key role, including foreign keys to b_Client and
' g_Currency. Values enter through the full constructor or the setters and come back from the
' getters unchanged. The class performs no validation and no cross-field checks, so date order and
' amount limits are not tested here.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model

''' <summary>
''' Represents the tr_ClientLimit entity.
''' </summary>
Public Class tr_ClientLimit
    Inherits AdEntity

#Region "Local Variables"

    ''' <summary>
    ''' All thirteen fields are Nullable, so the blank constructor leaves every value as Nothing,
    ''' the primary key and ClientId included. Reading .Value on any of them before assignment
    ''' throws InvalidOperationException; GetValueOrDefault returns zero or DateTime.MinValue
    ''' instead.
    ''' </summary>
    Private _ClientLimitId As Int32?
    Private _ClientId As Int32?
    Private _CurrencyId As Int32?
    Private _ProductId As Int32?
    ''' <summary>
    ''' A CLR Decimal can carry up to 28 or 29 significant digits and fractional places, which is
    ''' more than the column metadata on the Amount property describes.
    ''' </summary>
    Private _Amount As Decimal?
    ''' <summary>
    ''' FromDate and ToDate are stored independently: either may be Nothing, and a ToDate earlier
    ''' than FromDate is kept as given.
    ''' </summary>
    Private _FromDate As DateTime?
    Private _ToDate As DateTime?
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' PassedBy and PassedOn, like the created and modified pairs, are set separately, so one can
    ''' hold a value while the other is Nothing.
    ''' </summary>
    Private _PassedBy As Int32?
    Private _PassedOn As DateTime?

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Initializes a new instance of the tr_ClientLimit class.
    ''' </summary>
    Public Sub New()
        ' BLANK CONSTRUCTOR.
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the tr_ClientLimit class with the specified column values.
    ''' </summary>
    Public Sub New(ByVal clientlimitid As Int32?, ByVal clientid As Int32?, ByVal currencyid As Int32?, ByVal productid As Int32?, ByVal amount As Decimal?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?, ByVal passedby As Int32?, ByVal passedon As DateTime?)
        ' Assigns the backing fields directly, so overridden setters in a subclass are not run. Of
        ' the thirteen positional arguments seven are Int32? and five are DateTime?, so swapping
        ' fromdate and todate, or currencyid and productid, compiles silently and stores a
        ' reversed span or exchanged ids.
        _ClientLimitId = clientlimitid
        _ClientId = clientid
        _CurrencyId = currencyid
        _ProductId = productid
        _Amount = amount
        _FromDate = fromdate
        _ToDate = todate
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PassedBy = passedby
        _PassedOn = passedon
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Primary Key
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ClientLimitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property ClientLimitId() As Int32?
        Get
            ' The metadata marks this as the identity, auto-increment, read-only primary key with
            ' AllowDbNull False, yet the property is Int32? with a public setter, so in memory it
            ' can be Nothing or any assigned number.
            Return _ClientLimitId
        End Get
        Set(ByVal Value As Int32?)
            _ClientLimitId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to ClientId in b_Client and the only non-key column declared AllowDbNull False;
    ''' the Int32? property still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ClientId", FkTableName:="b_Client", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property ClientId() As Int32?
        Get
            Return _ClientId
        End Get
        Set(ByVal Value As Int32?)
            _ClientId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to CurrencyId in g_Currency, declared nullable, so a limit row can be described
    ''' without a currency.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CurrencyId() As Int32?
        Get
            Return _CurrencyId
        End Get
        Set(ByVal Value As Int32?)
            _CurrencyId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable and, unlike ClientId and CurrencyId, not marked as a foreign key: the attribute
    ''' names no referenced table, so the value is a bare number.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ProductId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property ProductId() As Int32?
        Get
            Return _ProductId
        End Get
        Set(ByVal Value As Int32?)
            _ProductId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared decimal with NumericPrecision 18 and NumericScale 0, so the column as described has
    ''' no fractional digits: a value such as 1500.75 carries two decimal places that a scale of 0
    ''' leaves no room for, and the property itself does not round or reject it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")>
    Public Overridable Property Amount() As Decimal?
        Get
            Return _Amount
        End Get
        Set(ByVal Value As Decimal?)
            _Amount = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime; together with ToDate this allows a row whose FromDate is set and ToDate
    ''' is Nothing, or the reverse.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property FromDate() As DateTime?
        Get
            Return _FromDate
        End Get
        Set(ByVal Value As DateTime?)
            _FromDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Paired with FromDate but never compared against it here; equal dates, reversed dates and a
    ''' missing end date are all accepted.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property ToDate() As DateTime?
        Get
            Return _ToDate
        End Get
        Set(ByVal Value As DateTime?)
            _ToDate = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the following audit properties are nullable in the metadata and are not filled by
    ''' this class; they hold what the caller supplies.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Int32?)
            _CreatedBy = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Int32?)
            _LastModifiedBy = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Int32? with AllowDbNull True and no foreign-key metadata, so any number or Nothing is
    ''' accepted independently of PassedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property PassedBy() As Int32?
        Get
            Return _PassedBy
        End Get
        Set(ByVal Value As Int32?)
            _PassedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as SqlDateTime with NumericScale 3; SqlDateTime covers a narrower range than
    ''' DateTime, so a value such as DateTime.MinValue can be held by this property but has no
    ''' SqlDateTime equivalent.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property PassedOn() As DateTime?
        Get
            Return _PassedOn
        End Get
        Set(ByVal Value As DateTime?)
            _PassedOn = Value
        End Set
    End Property

#End Region

End Class

End Namespace
