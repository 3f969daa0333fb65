' Holds one row of a balance-history table as a plain in-memory object, with no logic of its own.
' Each of the thirteen columns is kept in a private Nullable field and exposed through a public
' Overridable property. Each property carries an AdDbColumnInfo attribute that records the
' column's name, database type, size, nullability, key flags and foreign-key target as metadata.
' Callers either use the empty constructor and set properties one by one, or pass all thirteen
' values positionally to the full constructor. Nothing in the class validates values or enforces
' the attribute flags, so it only carries data between whatever code reads or writes the rows.
Namespace Model

''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. Because each
''' field is Nullable, an instance can exist before any column has a value.
''' </summary>
Public Class x_CCBalanceHistory


    ''' <summary>
    ''' Leaves all thirteen fields as Nothing, including the columns whose attribute says
    ''' AllowDbNull is False. A caller building a new row this way has to assign those columns
    ''' itself before the data is complete.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parameters are positional and follow the field order below. Several share a type, such as
    ''' interestrate and penalinterestrate (both Decimal?) or createdby and lastmodifiedby (both
    ''' Integer?). Swapping two of them still compiles and silently stores the values in the wrong
    ''' columns.
    ''' </summary>
    Public Sub New(ByVal ccbalancehistoryid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal balance As System.Nullable(Of Decimal), ByVal balancedate As System.Nullable(Of DateTime), ByVal actualproduct As System.Nullable(Of Decimal), ByVal excessproduct As System.Nullable(Of Decimal), ByVal interestrate As System.Nullable(Of Decimal), ByVal penalinterestrate As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))


        ' The identity value is stored as given even though the attribute marks the column
        ' IsIdentity, IsAutoIncrement and IsReadOnly. This constructor does not enforce those
        ' flags; they are only descriptive metadata.
        Me._CCBalanceHistoryId = ccbalancehistoryid
        Me._AccountHeadId = accountheadid
        Me._AccountId = accountid
        Me._Balance = balance
        Me._BalanceDate = balancedate
        Me._ActualProduct = actualproduct
        Me._ExcessProduct = excessproduct
        Me._InterestRate = interestrate
        Me._PenalInterestRate = penalinterestrate
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        ' The fields are assigned directly rather than through the properties, so an override of a
        ' setter in a derived class does not run during construction.
        Me._LastModifiedOn = lastmodifiedon


    End Sub


#Region "Model Properties"

    ''' <summary>
    ''' Backing field for the primary key. It stays Nothing for an object created with the empty
    ''' constructor until something assigns it.
    ''' </summary>
    Private _CCBalanceHistoryId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CCBalanceHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CCBalanceHistoryId() As System.Nullable(Of Integer)
        Get
            ' Returns the field as is, so a caller gets Nothing rather than zero when no id has
            ' been set.
            Return Me._CCBalanceHistoryId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CCBalanceHistoryId = Value
        End Set
    End Property


    Private _AccountHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Foreign key to AccountHeadId in g_AccountHead. The column is declared AllowDbNull False, but
    ''' the property type still accepts Nothing and the setter does not reject it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
        Get
            Return Me._AccountHeadId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' Stores any Integer or Nothing; whether the id exists in the referenced table is not
            ' checked here.
            Me._AccountHeadId = Value
        End Set
    End Property


    Private _AccountId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Foreign key to AccountId in b_Account, declared non-null in the attribute but not enforced
    ''' by this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return Me._AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._AccountId = Value
        End Set
    End Property


    Private _Balance As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Money column marked AllowDbNull True, so Nothing is a legitimate stored state here, not only
    ''' an unset one. It maps to SqlMoney as its provider-specific type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Balance() As System.Nullable(Of Decimal)
        Get
            Return Me._Balance
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' Accepts any Decimal. No rounding or range check is applied to match the money
            ' column.
            Me._Balance = Value
        End Set
    End Property


    Private _BalanceDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' A datetime column declared non-null, with precision 23 and scale 3 as listed in the
    ''' attribute. The full .NET DateTime value is kept in memory without truncation.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="BalanceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property BalanceDate() As System.Nullable(Of DateTime)
        Get
            Return Me._BalanceDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._BalanceDate = Value
        End Set
    End Property


    Private _ActualProduct As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Money column that allows null. Its metadata matches Balance apart from the column name.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ActualProduct", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ActualProduct() As System.Nullable(Of Decimal)
        Get
            Return Me._ActualProduct
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._ActualProduct = Value
        End Set
    End Property


    Private _ExcessProduct As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Same money metadata as ActualProduct, and also nullable, so either product can be absent
    ''' independently of the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExcessProduct", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ExcessProduct() As System.Nullable(Of Decimal)
        Get
            Return Me._ExcessProduct
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._ExcessProduct = Value
        End Set
    End Property


    Private _InterestRate As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Numeric column with precision 18 and scale 2, which allows up to 16 digits before the
    ''' decimal point and 2 after. For example, 12.50 fits exactly, while a value such as 12.345 has
    ''' more decimals than the declared scale. The attribute records a default of 0 and AllowDbNull
    ''' False, but this class never applies that default, so an unset value remains Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property InterestRate() As System.Nullable(Of Decimal)
        Get
            Return Me._InterestRate
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' Stores the Decimal exactly as passed. Any fitting to two decimal places happens
            ' outside this class, if at all.
            Me._InterestRate = Value
        End Set
    End Property


    Private _PenalInterestRate As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Same numeric(18,2) shape, default and non-null flag as InterestRate. It is likewise not
    ''' defaulted or checked here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PenalInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property PenalInterestRate() As System.Nullable(Of Decimal)
        Get
            Return Me._PenalInterestRate
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._PenalInterestRate = Value
        End Set
    End Property


    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' Audit column; nullable in both the attribute and the property type. It holds an Integer with
    ''' no foreign-key metadata, so the attribute names no referenced table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CreatedBy = Value
        End Set
    End Property


    Private _CreatedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Audit timestamp; nullable, with the same datetime metadata as BalanceDate apart from
    ''' nullability. Nothing in this class fills it automatically.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property


    Private _LastModifiedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' Counterpart of CreatedBy for the most recent change. It is also nullable and is not linked
    ''' to any table by the attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LastModifiedBy = Value
        End Set
    End Property


    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Counterpart of CreatedOn for the most recent change. The class does not update it when other
    ''' properties are set, so it reflects only what a caller assigns.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Plain assignment like every other setter here; no change tracking or notification is
            ' raised when a property changes.
            Me._LastModifiedOn = Value
        End Set
    End Property


#End Region
End Class
End Namespace
