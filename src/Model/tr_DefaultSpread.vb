' Holds one default spread record in memory: a currency, a FromDate/ToDate pair, an integer
' ModeOfTransaction, a selling and a buying rate, and three By/On audit pairs. Each private field
' backs one Overridable property tagged with an AdDbColumnInfoAttribute that states column name,
' SQL type, size, nullability and key flags. Values arrive through the thirteen-argument
' constructor, which writes the fields directly, or through the setters. Nothing is computed or
' checked in this class. DefaultSpreadId is declared the identity primary key and CurrencyId a
' required foreign key into g_Currency, and these two set the hardest constraints a stored row
' must meet.
Imports Pelravia.Bank.Model


Namespace Model


    ''' <summary>
    ''' Has the same shape as other AdEntity models: Overridable properties over private fields, so
    ''' derived types may override accessors. The constructor's direct field writes bypass any such
    ''' override.
    ''' </summary>
    Public Class tr_DefaultSpread
    Inherits AdEntity

#Region " Variables "
    ''' <summary>
    ''' All fields default to Nothing. Each is read and written only through its property and the
    ''' full constructor.
    ''' </summary>
    Private _DefaultSpreadId As Nullable(Of Integer)
    Private _CurrencyId As Nullable(Of Integer)
    Private _FromDate As Nullable(Of Date)
    Private _ToDate As Nullable(Of Date)
    Private _ModeOfTransaction As Nullable(Of Integer)
    Private _SellingRatePer As Nullable(Of Decimal)
    Private _BuyingRatePer As Nullable(Of Decimal)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)
    Private _PassedBy As Nullable(Of Integer)
    Private _PassedOn As Nullable(Of Date)
#End Region

#Region " Constructor "
        ''' <summary>
        ''' Leaves every field Nothing, including the required CurrencyId. Callers building a new
        ''' spread must assign that value before the entity matches its column metadata.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' All thirteen arguments are positional with no names checked. fromdate and todate share a
        ''' type, so swapping them reverses the range without a compile error. sellingrateper and
        ''' buyingrateper share a type too, so swapping them silently exchanges the two rates.
        ''' Setter overrides are not invoked here.
        ''' </summary>
        Public Sub New(defaultspreadid As Nullable(Of Integer), currencyid As Nullable(Of Integer), fromdate As Nullable(Of Date), todate As Nullable(Of Date), modeoftransaction As Nullable(Of Integer), sellingrateper As Nullable(Of Decimal), buyingrateper As Nullable(Of Decimal), createdby As Nullable(Of Integer), createdon As Nullable(Of Date), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of Date), passedby As Nullable(Of Integer), passedon As Nullable(Of Date))
            _DefaultSpreadId = defaultspreadid
            _CurrencyId = currencyid
            _FromDate = fromdate
            _ToDate = todate
            _ModeOfTransaction = modeoftransaction
            _SellingRatePer = sellingrateper
            _BuyingRatePer = buyingrateper
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _PassedBy = passedby
            _PassedOn = passedon
        End Sub
 #End Region

 #Region " Properties "

    ''' <summary>
    ''' Declared identity, auto-increment, read-only and primary key, yet the setter accepts any
    ''' value. A new row keeps Nothing here until the identity column supplies one.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DefaultSpreadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property DefaultSpreadId() As Nullable(Of Integer)
      Get
        Return _DefaultSpreadId
      End Get
      Set
        _DefaultSpreadId = value
      End Set
    End Property

    ''' <summary>
    ''' Unlike CurrencyId on tr_DealType, this foreign key into g_Currency has AllowDbNull False. A
    ''' Nothing here is therefore only an unfinished in-memory state, and a stored value must match
    ''' an existing g_Currency row.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CurrencyId() As Nullable(Of Integer)
      Get
        Return _CurrencyId
      End Get
      Set
        _CurrencyId = value
      End Set
    End Property

    ''' <summary>
    ''' Both ends of the range are nullable and the class never compares them. A ToDate earlier than
    ''' FromDate is kept exactly as given, and either end may stay Nothing while the other is set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property FromDate() As Nullable(Of Date)
      Get
        Return _FromDate
      End Get
      Set
        _FromDate = value
      End Set
    End Property

    ''' <summary>
    ''' Like FromDate, this maps to SQL datetime, which rounds times to about 3 millisecond steps. A
    ''' ToDate ending in .004 seconds therefore comes back as .003, which matters if ranges are
    ''' compared to the millisecond.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property ToDate() As Nullable(Of Date)
      Get
        Return _ToDate
      End Get
      Set
        _ToDate = value
      End Set
    End Property

    ''' <summary>
    ''' A plain nullable Integer with no enumeration or range check here, so any Int32 value, or
    ''' Nothing, is stored as set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ModeOfTransaction", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property ModeOfTransaction() As Nullable(Of Integer)
      Get
        Return _ModeOfTransaction
      End Get
      Set
        _ModeOfTransaction = value
      End Set
    End Property

    ''' <summary>
    ''' The column is SQL money, which keeps four decimal places. A Decimal such as 1.23456 cannot
    ''' be stored exactly and will not come back unchanged, and values beyond the money range cannot
    ''' be stored at all.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SellingRatePer", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property SellingRatePer() As Nullable(Of Decimal)
      Get
        Return _SellingRatePer
      End Get
      Set
        _SellingRatePer = value
      End Set
    End Property

    ''' <summary>
    ''' Same money type as SellingRatePer. No rule links the two rates here: neither has to be
    ''' larger than the other, and either can be Nothing on its own.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="BuyingRatePer", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property BuyingRatePer() As Nullable(Of Decimal)
      Get
        Return _BuyingRatePer
      End Get
      Set
        _BuyingRatePer = value
      End Set
    End Property

    ''' <summary>
    ''' The By/On audit pairs that follow are independent nullable values. Setting a By field does
    ''' not fill its On partner, so callers must set both if a complete pair is required.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
      Get
        Return _CreatedBy
      End Get
      Set
        _CreatedBy = value
      End Set
    End Property

    ''' <summary>
    ''' SQL datetime rounding also applies to this and the other On dates, so an audit time saved
    ''' and reloaded may shift by a few milliseconds.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of Date)
      Get
        Return _CreatedOn
      End Get
      Set
        _CreatedOn = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
      Get
        Return _LastModifiedBy
      End Get
      Set
        _LastModifiedBy = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
      Get
        Return _LastModifiedOn
      End Get
      Set
        _LastModifiedOn = value
      End Set
    End Property

    ''' <summary>
    ''' PassedBy and PassedOn are nullable in both type and metadata, so a record can exist with
    ''' neither set. Their presence is not checked anywhere in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property PassedBy() As Nullable(Of Integer)
      Get
        Return _PassedBy
      End Get
      Set
        _PassedBy = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property PassedOn() As Nullable(Of Date)
      Get
        Return _PassedOn
      End Get
      Set
        _PassedOn = value
      End Set
    End Property


 #End Region

    End Class


End Namespace
