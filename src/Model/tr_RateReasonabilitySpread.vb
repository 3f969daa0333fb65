' Carries one database row as an AdEntity: an identity key, a ProductId, six decimal(18,2) amounts
' (tight, wide, sales tight, sales wide, internal and a minimum), and three By/On pairs of audit
' stamps. Every value lives in a Nullable private field, so Nothing can stand for a column that
' has not been loaded or set. A row is built either with the empty constructor followed by
' property sets, or in one step with the 14-argument constructor; no call order is required. Each
' property's AdDbColumnInfo attribute records the column name, SQL type, size, nullability and key
' flags, and the accessors do no validation.
Imports System.Data.SqlTypes
Imports AdDataAccess

Namespace Model
Public Class tr_RateReasonabilitySpread
    Inherits AdEntity

#Region " Member Declarations "
    ''' <summary>
    ''' Backing field for the identity key. Neither constructor generates a value, so it stays
    ''' Nothing on a newly built row until something assigns it.
    ''' </summary>
    Private _SpreadId As Nullable(Of Integer)
    Private _ProductId As Nullable(Of Integer)
    ''' <summary>
    ''' The six decimal fields from here to _Minimum share the same decimal(18,2) column shape. This
    ''' class checks no ordering or range between them, so it accepts any combination of values.
    ''' </summary>
    Private _SpreadTight As Nullable(Of Decimal)
    Private _SpreadWide As Nullable(Of Decimal)
    Private _SpreadSalesTight As Nullable(Of Decimal)
    Private _SpreadSalesWide As Nullable(Of Decimal)
    Private _SpreadInternal As Nullable(Of Decimal)
    Private _Minimum As Nullable(Of Decimal)
    ''' <summary>
    ''' Audit stamps come in By/On pairs of an Integer id and a DateTime. Nothing in this class
    ''' fills them, so the caller, or whatever loads the row, must set each half.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' The Passed pair comes last here and also comes last in the constructor parameters and the
    ''' properties, so field, parameter and property order stay aligned.
    ''' </summary>
    Private _PassedBy As Nullable(Of Integer)
    Private _PassedOn As Nullable(Of DateTime)

#End Region

#Region " Constructors and Initialization "

    ''' <summary>
    ''' Leaves all 14 fields as Nothing. This is the starting point for a row that is filled
    ''' property by property.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assigns each argument straight to its field with no checks, so any value, including Nothing,
    ''' is stored as given. Neighbouring parameters share types: createdby, lastmodifiedby and
    ''' passedby are all Integer?, and the On values are all DateTime?. A call that swaps two of
    ''' them still compiles, and naming the arguments guards against this. tr_Rates puts its Passed
    ''' pair before Created, unlike this class.
    ''' </summary>
    Public Sub New(ByVal spreadid As Nullable(Of Integer), _
        ByVal productid As Nullable(Of Integer), _
        ByVal spreadtight As Nullable(Of Decimal), _
        ByVal spreadwide As Nullable(Of Decimal), _
        ByVal spreadsalestight As Nullable(Of Decimal), _
        ByVal spreadsaleswide As Nullable(Of Decimal), _
        ByVal spreadinternal As Nullable(Of Decimal), _
        ByVal minimum As Nullable(Of Decimal), _
        ByVal createdby As Nullable(Of Integer), _
        ByVal createdon As Nullable(Of DateTime), _
        ByVal lastmodifiedby As Nullable(Of Integer), _
        ByVal lastmodifiedon As Nullable(Of DateTime), _
        ByVal passedby As Nullable(Of Integer), _
        ByVal passedon As Nullable(Of DateTime))

        _SpreadId = spreadid
        _ProductId = productid
        _SpreadTight = spreadtight
        _SpreadWide = spreadwide
        _SpreadSalesTight = spreadsalestight
        _SpreadSalesWide = spreadsaleswide
        _SpreadInternal = spreadinternal
        _Minimum = minimum
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PassedBy = passedby
        _PassedOn = passedon

    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Declares SpreadId as the identity, auto-increment primary key, read-only and non-nullable,
    ''' so the database supplies its value. The setter below still stores whatever it is given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SpreadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property SpreadId() As Nullable(Of Integer)
        Get
            Return _SpreadId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SpreadId = value
        End Set
    End Property

    ''' <summary>
    ''' ProductId is declared non-nullable but has no foreign-key metadata, so the attribute records
    ''' no link to another table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ProductId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Overridable Property ProductId() As Nullable(Of Integer)
        Get
            Return _ProductId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ProductId = value
        End Set
    End Property

    ''' <summary>
    ''' SpreadTight is the only decimal column here declared with AllowDbNull False; the other five
    ''' allow nulls. The Nullable property type still lets Nothing sit in the field until the row is
    ''' written. Precision 18 with scale 2 means two fractional digits, so the column cannot hold a
    ''' value such as 0.125 exactly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SpreadTight", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Overridable Property SpreadTight() As Nullable(Of Decimal)
        Get
            Return _SpreadTight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SpreadTight = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike SpreadTight, this column allows nulls, so Nothing here is a valid stored state and
    ''' not only an unset placeholder.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SpreadWide", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Overridable Property SpreadWide() As Nullable(Of Decimal)
        Get
            Return _SpreadWide
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SpreadWide = value
        End Set
    End Property

    ''' <summary>
    ''' Both Sales columns are nullable decimal(18,2) like SpreadWide. A row may carry sales values
    ''' with none for the other spreads, or the reverse.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SpreadSalesTight", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Overridable Property SpreadSalesTight() As Nullable(Of Decimal)
        Get
            Return _SpreadSalesTight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SpreadSalesTight = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SpreadSalesWide", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Overridable Property SpreadSalesWide() As Nullable(Of Decimal)
        Get
            Return _SpreadSalesWide
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SpreadSalesWide = value
        End Set
    End Property

    ''' <summary>
    ''' SpreadInternal has the same nullable decimal(18,2) shape. This class never derives it from
    ''' the other spreads.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SpreadInternal", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Overridable Property SpreadInternal() As Nullable(Of Decimal)
        Get
            Return _SpreadInternal
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SpreadInternal = value
        End Set
    End Property

    ''' <summary>
    ''' Minimum shares the nullable decimal(18,2) shape of the spread columns, and nothing in this
    ''' class compares it with them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Minimum", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
    Overridable Property Minimum() As Nullable(Of Decimal)
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _Minimum = value
        End Set
    End Property

    ''' <summary>
    ''' All audit columns from here on allow nulls and carry no foreign-key metadata.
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

    ''' <summary>
    ''' The SQL datetime column stores time in steps of about 1/300 second and accepts a narrower
    ''' range than .NET DateTime. A stored CreatedOn may therefore read back with rounded
    ''' milliseconds, and DateTime.MinValue cannot be written.
    ''' </summary>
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
    ''' No setter in this class touches LastModifiedOn, so it changes only when assigned directly.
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
    ''' <summary>
    ''' PassedBy and PassedOn are independent properties; setting one neither sets nor clears the
    ''' other.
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
    ''' <summary>
    ''' PassedOn has the same datetime precision and range limits as CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property PassedOn() As Nullable(Of DateTime)
        Get
            Return _PassedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _PassedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
