' Holds one row of a saving interest chart table as a plain data object, with one nullable field
' per column. Each field is exposed through an overridable property carrying an AdDbColumnInfo
' attribute, which records the column's name, database type, size, precision, nullability and key
' or foreign-key role. Values come in either through the thirteen-argument constructor in one
' call, or through the parameterless constructor followed by property setters. No property
' validates, converts or links its value to another, so every rule the attributes describe must be
' kept by whatever fills or saves the object.
Imports System
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. Code that
''' works with this type may therefore receive behaviour other than the plain field access shown
''' here.
''' </summary>
Public Class b_SavingInterestChart

    #Region "Constructors"

    ''' <summary>
    ''' Leaves every field at Nothing, so each property reports HasValue = False until it is set.
    ''' Use this route when properties are assigned one at a time.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are copied to fields strictly by position. Several neighbouring parameters share a
    ''' type: effectivefrom, effectiveto and entrydate are all dates, and the three rates are all
    ''' decimals. Swapping two of them still compiles and silently stores the values in the wrong
    ''' columns. Passing Nothing for any argument leaves that field without a value, exactly as the
    ''' parameterless constructor would.
    ''' </summary>
    Public Sub New(ByVal savinginterestchartid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal effectivefrom As System.Nullable(Of Date), ByVal effectiveto As System.Nullable(Of Date), ByVal entrydate As System.Nullable(Of Date), ByVal interestrate As System.Nullable(Of Decimal), ByVal extraratestaff As System.Nullable(Of Decimal), ByVal extraratesrcz As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal minimuminterestamount As System.Nullable(Of Decimal))
        Me._SavingInterestChartId = savinginterestchartid
        Me._AccountHeadId = accountheadid
        Me._EffectiveFrom = effectivefrom
        Me._EffectiveTo = effectiveto
        Me._EntryDate = entrydate
        Me._InterestRate = interestrate
        Me._ExtraRateStaff = extraratestaff
        Me._ExtraRateSrCz = extraratesrcz
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        ' This is the last argument, even though its column appears last among the properties. The
        ' order of assignments has no effect, because each one writes a separate field.
        Me._MinimumInterestAmount = minimuminterestamount
    End Sub

    #End Region

    #Region "Properties"

    Private _SavingInterestChartId As System.Nullable(Of Integer)
    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key, read-only and not
    ''' nullable, which means the database supplies its value. The setter still accepts any value,
    ''' and a new instance holds Nothing until one is assigned. ColumnOrdinal is 0 on every property
    ''' in this class, so column order cannot be taken from it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SavingInterestChartId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property SavingInterestChartId() As System.Nullable(Of Integer)
        Get
            Return Me._SavingInterestChartId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._SavingInterestChartId = value
        End Set
    End Property

    Private _AccountHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' This foreign key points at the AccountHeadId column of g_AccountHead and is declared not
    ''' nullable. It therefore needs a value that exists in that table before a row can be saved,
    ''' even though the property itself accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
        Get
            Return Me._AccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._AccountHeadId = value
        End Set
    End Property

    Private _EffectiveFrom As System.Nullable(Of Date)
    ''' <summary>
    ''' EffectiveFrom, EffectiveTo and EntryDate are all SQL datetime columns declared not nullable.
    ''' A SQL datetime only holds dates from the year 1753 onward, so an earlier Date value that
    ''' fits the .NET type cannot be stored in it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EffectiveFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property EffectiveFrom() As System.Nullable(Of Date)
        Get
            Return Me._EffectiveFrom
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            Me._EffectiveFrom = value
        End Set
    End Property

    Private _EffectiveTo As System.Nullable(Of Date)
    ''' <summary>
    ''' The class stores EffectiveTo independently of EffectiveFrom and imposes no order between the
    ''' two dates.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EffectiveTo", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property EffectiveTo() As System.Nullable(Of Date)
        Get
            Return Me._EffectiveTo
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            Me._EffectiveTo = value
        End Set
    End Property

    Private _EntryDate As System.Nullable(Of Date)
    ''' <summary>
    ''' EntryDate is kept apart from the CreatedOn audit column, and neither is filled automatically
    ''' by this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EntryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property EntryDate() As System.Nullable(Of Date)
        Get
            Return Me._EntryDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            Me._EntryDate = value
        End Set
    End Property

    Private _InterestRate As System.Nullable(Of Decimal)
    ''' <summary>
    ''' A numeric(4,2) column allows at most two digits before the decimal point and two after. For
    ''' example, 7.5 is stored as 7.50 and 99.99 is the largest value it accepts, while 100 does not
    ''' fit. The property holds any Decimal, so the range only matters when the value reaches the
    ''' database. This column is not nullable.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
    Public Overridable Property InterestRate() As System.Nullable(Of Decimal)
        Get
            Return Me._InterestRate
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._InterestRate = value
        End Set
    End Property

    Private _ExtraRateStaff As System.Nullable(Of Decimal)
    ''' <summary>
    ''' ExtraRateStaff has the same numeric(4,2) limits as InterestRate but allows nulls. A Nothing
    ''' value is saved as a database null rather than as zero.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExtraRateStaff", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
    Public Overridable Property ExtraRateStaff() As System.Nullable(Of Decimal)
        Get
            Return Me._ExtraRateStaff
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._ExtraRateStaff = value
        End Set
    End Property

    Private _ExtraRateSrCz As System.Nullable(Of Decimal)
    ''' <summary>
    ''' ExtraRateSrCz mirrors ExtraRateStaff: it is numeric(4,2), nullable, and capped at 99.99.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExtraRateSrCz", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
    Public Overridable Property ExtraRateSrCz() As System.Nullable(Of Decimal)
        Get
            Return Me._ExtraRateSrCz
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._ExtraRateSrCz = value
        End Set
    End Property

    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are nullable audit columns with no
    ''' default value. They stay Nothing unless a caller assigns them, because nothing in this class
    ''' stamps them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As System.Nullable(Of Date)
    ''' <summary>
    ''' CreatedOn has the same datetime range limit as the effective dates, but it may be left
    ''' empty.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            Me._CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' LastModifiedBy is a plain int with no foreign-key link declared in its attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of Date)
    ''' <summary>
    ''' LastModifiedOn is a nullable datetime that, like the other audit columns, is set only by
    ''' callers.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            Me._LastModifiedOn = value
        End Set
    End Property

    Private _MinimumInterestAmount As System.Nullable(Of Decimal)
    ''' <summary>
    ''' This column is SQL money, an 8-byte type with four fixed decimal places, mapped to SqlMoney.
    ''' A value such as 12.345678 keeps only four decimals once stored. The reported NumericScale of
    ''' 255 also appears on the int columns, so it is not a count of decimal places.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MinimumInterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property MinimumInterestAmount() As System.Nullable(Of Decimal)
        Get
            ' The getter returns Nothing when no minimum has been set, which differs from a stored
            ' minimum of 0.
            Return Me._MinimumInterestAmount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._MinimumInterestAmount = value
        End Set
    End Property

    #End Region


End Class

End Namespace
