' Holds one opening-balance row as an object with ten nullable properties, each mirroring a
' database column described by an AdDbColumnInfo attribute (name, type, size, nullability, key and
' foreign-key links). Callers fill it in one of two ways: the parameterless constructor followed
' by property sets, or the ten-argument constructor in one step. No property checks its value, and
' the class itself never reads its attributes. A Nothing or out-of-range value is therefore kept
' as given until other code or the database acts on the column rules.
Namespace Model
Public Class g_GLOpeningBalance
    ''' <summary>
    ''' Leaves every backing field Nothing, so an unset property reads as Nothing rather than a
    ''' default such as zero or an empty date.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies the arguments straight into the backing fields, skipping the property setters, so
    ''' subclass overrides of those setters do not run here. FinancialYearId and AccountHeadId are
    ''' adjacent Integer ids, and so are OrgElementId and CreatedBy. Passing either pair in the
    ''' wrong order still compiles, so callers must keep this exact order.
    ''' </summary>
    Public Sub New(ByVal glopeningbalanceid As System.Nullable(Of Integer), ByVal openingbalancedate As System.Nullable(Of DateTime), ByVal financialyearid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal openingbalance As System.Nullable(Of Decimal), ByVal orgelementid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _GLOpeningBalanceId = glopeningbalanceid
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
    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only,
    ''' which means the database supplies the number. The setter still accepts any value, including
    ''' Nothing, and nothing here blocks overwriting it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="GLOpeningBalanceId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property GLOpeningBalanceId() As System.Nullable(Of Integer)
        Get
            Return _GLOpeningBalanceId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _GLOpeningBalanceId = value
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing on an object built with the parameterless constructor until a value is
    ''' assigned.
    ''' </summary>
    Private _GLOpeningBalanceId As System.Nullable(Of Integer)

    ''' <summary>
    ''' The attribute forbids null for this column, yet the Nullable(Of DateTime) type lets Nothing
    ''' through, so a value has to be set before the row is written. The provider type is
    ''' SqlDateTime, whose range is narrower than DateTime's; DateTime.MinValue, for example, falls
    ''' outside it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="OpeningBalanceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property OpeningBalanceDate() As System.Nullable(Of DateTime)
        Get
            Return _OpeningBalanceDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _OpeningBalanceDate = value
        End Set
    End Property
    Private _OpeningBalanceDate As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Foreign key to FinancialYearId in b_FinancialYear. Nothing in this class checks that the id
    ''' exists in that table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="FinancialYearId", FkTableName:="b_FinancialYear", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property FinancialYearId() As System.Nullable(Of Integer)
        Get
            Return _FinancialYearId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _FinancialYearId = value
        End Set
    End Property
    Private _FinancialYearId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Foreign key to AccountHeadId in g_AccountHead. Together with FinancialYearId it places the
    ''' balance under one account in one year, but IsUnique is False, so no uniqueness for that pair
    ''' is declared here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountHeadId = value
        End Set
    End Property
    Private _AccountHeadId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Mapped to a money column through SqlMoney, which keeps four fractional digits, while Decimal
    ''' can carry more. For example, 1250.123456 is held in full by this object but only four
    ''' decimals reach the column. The sign is not restricted, so negative balances pass through
    ''' unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property OpeningBalance() As System.Nullable(Of Decimal)
        Get
            Return _OpeningBalance
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _OpeningBalance = value
        End Set
    End Property
    Private _OpeningBalance As System.Nullable(Of Decimal)

    ''' <summary>
    ''' Foreign key to OrgElementId in g_OrgElement, and non-nullable like the other two links
    ''' above, so an unset value still has to be filled before the row is stored.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OrgElementId = value
        End Set
    End Property
    Private _OrgElementId As System.Nullable(Of Integer)

    ''' <summary>
    ''' This property and the three audit properties after it are the only columns whose attributes
    ''' allow null, so leaving them Nothing matches their column rules.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' The same SqlDateTime range limit as OpeningBalanceDate applies. Nothing here stamps the time
    ''' automatically, so the caller supplies it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Set independently of CreatedBy. No code in this class copies or compares the two, so keeping
    ''' them consistent is up to the caller.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' Nullable like CreatedOn. A row that has never been modified can leave this as Nothing, and
    ''' it is not forced to be later than CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Written only by the ten-argument constructor and the LastModifiedOn setter.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)

End Class
End Namespace
