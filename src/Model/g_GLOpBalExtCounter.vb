' Carries the values of one opening-balance record: an identity key, foreign keys to b_ExtCounter,
' b_FinancialYear, g_AccountHead and g_OrgElement, a date, a money amount and four audit fields.
' Each value sits in a private Nullable field behind an Overridable property with no checks, so
' whatever is set is read back unchanged. The eleven-argument constructor copies its arguments
' straight into the fields, and the parameterless one leaves them all Nothing. The attribute on
' each property records that column's name, DbType, SQL type, nullability and key or foreign-key
' target, using types that System.Data supplies.
Imports System.Data

Namespace Model
''' <summary>
''' Adds no behaviour of its own beyond storage; every property is Overridable, so a derived class
''' can intercept any get or set.
''' </summary>
Public Class g_GLOpBalExtCounter
    Inherits AdEntity

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, so HasValue is False even for the six columns marked
    ''' AllowDbNull:=False; nothing here enforces those flags, and callers fill the values through
    ''' the properties.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and in the same order as the properties below; seven of them are
    ''' Nullable(Of Int32), so swapping two ids such as financialyearid and accountheadid still
    ''' compiles and silently stores the wrong references. Passing Nothing for glopbalextcounterid
    ''' gives a record with no key yet, as the key column is marked as an identity.
    ''' </summary>
    Public Sub New(ByVal glopbalextcounterid As Nullable(Of Int32), ByVal extcounterid As Nullable(Of Int32), ByVal openingbalancedate As Nullable(Of DateTime), ByVal financialyearid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal openingbalance As Nullable(Of Decimal), ByVal orgelementid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _GLOpBalExtCounterId = glopbalextcounterid
        _ExtCounterId = extcounterid
        _OpeningBalanceDate = openingbalancedate
        _FinancialYearId = financialyearid
        _AccountHeadId = accountheadid
        _OpeningBalance = openingbalance
        _OrgElementId = orgelementid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment and read-only, but
    ''' the setter below still accepts any value; the flags only describe the column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="GLOpBalExtCounterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property GLOpBalExtCounterId() As Nullable(Of Int32)
        Get
            Return _GLOpBalExtCounterId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _GLOpBalExtCounterId = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing store for the key; Nothing until it is set by the constructor or the property.
    ''' </summary>
    Private _GLOpBalExtCounterId As Nullable(Of Int32)

    ''' <summary>
    ''' Foreign key to ExtCounterId in b_ExtCounter; marked AllowDbNull:=False, yet the property
    ''' type still allows Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ExtCounterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ExtCounterId", FkTableName:="b_ExtCounter", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ExtCounterId() As Nullable(Of Int32)
        Get
            Return _ExtCounterId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _ExtCounterId = Value
        End Set
    End Property
    Private _ExtCounterId As Nullable(Of Int32)

    ''' <summary>
    ''' Maps to a SQL datetime column (precision 23, scale 3), which keeps time to about a third of
    ''' a millisecond, so a DateTime with finer ticks does not round-trip exactly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="OpeningBalanceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property OpeningBalanceDate() As Nullable(Of DateTime)
        Get
            Return _OpeningBalanceDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _OpeningBalanceDate = Value
        End Set
    End Property
    Private _OpeningBalanceDate As Nullable(Of DateTime)

    ''' <summary>
    ''' Foreign key to FinancialYearId in b_FinancialYear; it is stored separately from
    ''' OpeningBalanceDate, and nothing in this class checks that the date falls in that year.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="FinancialYearId", FkTableName:="b_FinancialYear", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property FinancialYearId() As Nullable(Of Int32)
        Get
            Return _FinancialYearId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _FinancialYearId = Value
        End Set
    End Property
    Private _FinancialYearId As Nullable(Of Int32)

    ''' <summary>
    ''' Foreign key to AccountHeadId in g_AccountHead, naming the account this opening balance
    ''' belongs to.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AccountHeadId = Value
        End Set
    End Property
    Private _AccountHeadId As Nullable(Of Int32)

    ''' <summary>
    ''' Backed by a SQL money column, which holds four decimal places, while Decimal holds more; a
    ''' value such as 10.123456 therefore cannot be kept with all its digits in this column. The
    ''' sign is not restricted here, so negative amounts pass through unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property OpeningBalance() As Nullable(Of Decimal)
        Get
            Return _OpeningBalance
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _OpeningBalance = Value
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing unless set; Nothing is not the same as a zero balance.
    ''' </summary>
    Private _OpeningBalance As Nullable(Of Decimal)

    ''' <summary>
    ''' Foreign key to OrgElementId in g_OrgElement, the last of the four columns that reference
    ''' other tables.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As Nullable(Of Int32)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _OrgElementId = Value
        End Set
    End Property
    Private _OrgElementId As Nullable(Of Int32)

    ''' <summary>
    ''' From here on the audit columns are AllowDbNull:=True and carry no foreign key, so Nothing is
    ''' a valid value for each of them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Int32)

    ''' <summary>
    ''' Nothing in this class fills this timestamp; it keeps whatever the constructor or a caller
    ''' supplies.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Like CreatedBy, a plain Int32 with no foreign-key flag, so the attribute does not tie it to
    ''' any table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Int32)

    ''' <summary>
    ''' Last of the eleven mapped properties; the constructor's final argument lands here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing store for the last-modified timestamp; Nothing after the parameterless constructor.
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

End Class
End Namespace
