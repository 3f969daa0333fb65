' Carries one database row that links a base currency id and a target currency id, with a pair of
' money amounts, an optional FromDate and ToDate, and Passed, Created and LastModified audit
' stamps. Each of the 13 values sits in a Nullable private field behind an Overridable property.
' Each property's AdDbColumnInfo attribute records the column name, SQL type, size, nullability
' and key flags. Rows are built either with the empty constructor and property sets, or with the
' 13-argument constructor in one step. The accessors store and return values unchanged, so this
' class does no checking of currencies, dates or amounts.
Imports System.Data.SqlTypes
Imports AdDataAccess
Imports Pelravia.Bank.Model

Namespace Model
Public Class tr_Rates
    Inherits AdEntity

#Region " Member Declarations "
    ''' <summary>
    ''' Identity key. It stays Nothing on any row built in memory until assigned, since neither
    ''' constructor produces one.
    ''' </summary>
    Private _RateId As Nullable(Of Integer)
    ''' <summary>
    ''' The two currency ids are plain integers and nothing checks that they differ, so a row may
    ''' name the same currency on both sides.
    ''' </summary>
    Private _BaseCurrencyId As Nullable(Of Integer)
    Private _TargetCurrencyId As Nullable(Of Integer)
    ''' <summary>
    ''' FromDate and ToDate are independent and either may be Nothing. Nothing here requires
    ''' FromDate to come before ToDate.
    ''' </summary>
    Private _FromDate As Nullable(Of DateTime)
    Private _ToDate As Nullable(Of DateTime)
    ''' <summary>
    ''' The amounts are Decimal in memory but map to SQL money columns, which keep four fractional
    ''' digits, so a value like 1.234567 does not survive a round trip exactly.
    ''' </summary>
    Private _BaseCurrencyValue As Nullable(Of Decimal)
    Private _TargetCurrencyValue As Nullable(Of Decimal)
    ''' <summary>
    ''' Audit stamps come as By/On pairs of an Integer id and a DateTime, and this class never fills
    ''' or refreshes them. The Passed pair is declared before Created here, the reverse of
    ''' tr_RateReasonabilitySpread.
    ''' </summary>
    Private _PassedBy As Nullable(Of Integer)
    Private _PassedOn As Nullable(Of DateTime)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

    ''' <summary>
    ''' Leaves all 13 fields as Nothing, for a row that is filled property by property.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument to its field unchecked. Positional order is rate id, base id, target
    ''' id, from date, to date, base value, target value, then the Passed, Created and LastModified
    ''' pairs. Several neighbours share a type (the two currency ids, the two dates, the two
    ''' amounts), so swapping them compiles silently; naming the arguments avoids that.
    ''' </summary>
    Public Sub New(ByVal rateid As Nullable(Of Integer), _
        ByVal basecurrencyid As Nullable(Of Integer), _
        ByVal targetcurrencyid As Nullable(Of Integer), _
        ByVal fromdate As Nullable(Of DateTime), _
        ByVal todate As Nullable(Of DateTime), _
        ByVal basecurrencyvalue As Nullable(Of Decimal), _
        ByVal targetcurrencyvalue As Nullable(Of Decimal), _
        ByVal passedby As Nullable(Of Integer), _
        ByVal passedon As Nullable(Of DateTime), _
        ByVal createdby As Nullable(Of Integer), _
        ByVal createdon As Nullable(Of DateTime), _
        ByVal lastmodifiedby As Nullable(Of Integer), _
        ByVal lastmodifiedon As Nullable(Of DateTime))

        _RateId = rateid
        _BaseCurrencyId = basecurrencyid
        _TargetCurrencyId = targetcurrencyid
        _FromDate = fromdate
        _ToDate = todate
        _BaseCurrencyValue = basecurrencyvalue
        _TargetCurrencyValue = targetcurrencyvalue
        _PassedBy = passedby
        _PassedOn = passedon
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub


#Region " Public Properties "

    ''' <summary>
    ''' Declares RateId as the identity, auto-increment primary key, read-only and non-nullable, so
    ''' the database assigns it on insert. The setter below still stores whatever it is given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property RateId() As Nullable(Of Integer)
        Get
            Return _RateId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _RateId = value
        End Set
    End Property

    ''' <summary>
    ''' Only this currency id carries foreign-key metadata, pointing at CurrencyId in g_Currency.
    ''' TargetCurrencyId below is declared non-nullable but has no such link.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BaseCurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property BaseCurrencyId() As Nullable(Of Integer)
        Get
            Return _BaseCurrencyId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BaseCurrencyId = value
        End Set
    End Property

    ''' <summary>
    ''' The column metadata is non-nullable while the property type still admits Nothing, so a value
    ''' has to be present before the row is written.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TargetCurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property TargetCurrencyId() As Nullable(Of Integer)
        Get
            Return _TargetCurrencyId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _TargetCurrencyId = value
        End Set
    End Property

    ''' <summary>
    ''' SQL datetime stores time in steps of about 1/300 second and has a narrower range than
    ''' DateTime. DateTime.MinValue therefore cannot be written, and millisecond values may come
    ''' back rounded.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property FromDate() As Nullable(Of DateTime)
        Get
            Return _FromDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _FromDate = value
        End Set
    End Property

    ''' <summary>
    ''' ToDate has the same datetime limits as FromDate, and its setter enforces no relation between
    ''' the two.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property ToDate() As Nullable(Of DateTime)
        Get
            Return _ToDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ToDate = value
        End Set
    End Property

    ''' <summary>
    ''' This is a money column with precision 19 and four fractional digits, so it does not keep
    ''' amounts past the fourth decimal place.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="BaseCurrencyValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
    Overridable Property BaseCurrencyValue() As Nullable(Of Decimal)
        Get
            Return _BaseCurrencyValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _BaseCurrencyValue = value
        End Set
    End Property

    ''' <summary>
    ''' TargetCurrencyValue has the same money limits as BaseCurrencyValue. The class keeps the two
    ''' amounts independently and computes nothing from them, so a zero or Nothing in either is
    ''' stored as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TargetCurrencyValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
    Overridable Property TargetCurrencyValue() As Nullable(Of Decimal)
        Get
            Return _TargetCurrencyValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _TargetCurrencyValue = value
        End Set
    End Property
    ''' <summary>
    ''' PassedBy and PassedOn are separate properties; setting one leaves the other untouched.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property PassedBy() As Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _PassedBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property PassedOn() As Nullable(Of DateTime)
        Get
            Return _PassedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _PassedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The Created and LastModified columns all allow nulls and carry no foreign-key metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' No setter in this class updates LastModifiedOn, so it changes only when assigned directly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
