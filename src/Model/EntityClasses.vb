Imports Pelravia.DbFactory
Imports Pelravia.DalFactory


Namespace Model

    ''' <summary>
    ''' Object representation of table i_Depriciation.
    ''' </summary>
    Public Class i_Depriciation

#Region "Class Constructors"

        ''' <summary>
        ''' Leaves every field Nothing. Values are then set one property at a time. Non-null columns
        ''' such as InventoryCategoryId, DepriciationBase, Percentage, FromDate and ToDate still
        ''' need values before the row is written.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' All ten arguments are positional, and several share a type. fromdate and todate are both
        ''' dates, and the four audit values sit at the end. A swapped pair still compiles and fills
        ''' the wrong column, so callers must follow exactly this order.
        ''' </summary>
        Public Sub New(ByVal depriciationid As Nullable(Of Integer), ByVal inventorycategoryid As Nullable(Of Integer), ByVal depriciationbase As Nullable(Of Boolean), ByVal percentage As Nullable(Of Decimal), ByVal fromdate As Nullable(Of Date), ByVal todate As Nullable(Of Date), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))

            ' Fields are assigned directly rather than through the Overridable properties. A
            ' subclass that overrides a setter therefore does not see the values passed to this
            ' constructor.
            Me._DepriciationId = depriciationid
            Me._InventoryCategoryId = inventorycategoryid
            Me._DepriciationBase = depriciationbase
            Me._Percentage = percentage
            Me._FromDate = fromdate
            Me._ToDate = todate
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region


#Region "Class Property Declarations"

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column DepriciationId which has the database type int (Primary key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepriciationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DepriciationId() As Nullable(Of Integer)
            Get
                Return Me._DepriciationId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' This key is an identity column marked read-only. SQL Server generates identity
                ' values on insert, so a value set here before an insert is not the key the
                ' database assigns.
                Me._DepriciationId = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column InventoryCategoryId which has the database type int (Foreign key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InventoryCategoryId", FkTableName:="g_InventoryCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InventoryCategoryId() As Nullable(Of Integer)
            Get
                Return Me._InventoryCategoryId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._InventoryCategoryId = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column DepriciationBase which has the database type bit and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="DepriciationBase", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property DepriciationBase() As Nullable(Of Boolean)
            Get
                Return Me._DepriciationBase
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me._DepriciationBase = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column Percentage which has the database type numeric and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property Percentage() As Nullable(Of Decimal)
            Get
                Return Me._Percentage
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' The setter accepts any Decimal and does not check it. Range and scale are
                ' enforced only by the numeric(4,2) column.
                Me._Percentage = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column FromDate which has the database type datetime and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property FromDate() As Nullable(Of Date)
            Get
                Return Me._FromDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' No check ties FromDate to ToDate here. Any ordering between the two is left to
                ' the code that fills them.
                Me._FromDate = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column ToDate which has the database type datetime and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Nullable(Of Date)
            Get
                Return Me._ToDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' No check ties ToDate to FromDate here. Any ordering between the two is left to
                ' the code that fills them.
                Me._ToDate = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column CreatedBy which has the database type int and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column CreatedOn which has the database type datetime and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column LastModifiedBy which has the database type int and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column LastModifiedOn which has the database type datetime and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._LastModifiedOn = value
            End Set
        End Property


#End Region

#Region "Class Variables Declarations"

        ''' <summary>
        ''' Every field is Nullable, including those whose column attribute says AllowDbNull:=False.
        ''' Here Nothing only means "not set". A field mapped to a non-null column needs a value
        ''' before the row is written.
        ''' </summary>
        Private _DepriciationId As Nullable(Of Integer)
        ''' <summary>
        ''' InventoryCategoryId is marked as a foreign key to g_InventoryCategory and is non-null.
        ''' It must name an existing category row.
        ''' </summary>
        Private _InventoryCategoryId As Nullable(Of Integer)
        ''' <summary>
        ''' DepriciationBase maps to a non-null bit column. Of the three states of Nullable(Of
        ''' Boolean), only True and False can be stored.
        ''' </summary>
        Private _DepriciationBase As Nullable(Of Boolean)
        ''' <summary>
        ''' Percentage maps to numeric(4,2), which allows at most two digits before and two after
        ''' the point. For example, 12.5 is stored as 12.50, while 100 or more does not fit the
        ''' column. The column is non-null.
        ''' </summary>
        Private _Percentage As Nullable(Of Decimal)
        ''' <summary>
        ''' FromDate maps to a non-null datetime. datetime cannot hold Date.MinValue, and it rounds
        ''' the time of day to steps of about three milliseconds. A value read back can therefore
        ''' differ slightly from the one written.
        ''' </summary>
        Private _FromDate As Nullable(Of Date)
        ''' <summary>
        ''' ToDate is a non-null datetime with the same range and rounding as FromDate.
        ''' </summary>
        Private _ToDate As Nullable(Of Date)
        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn allow null. Nothing in this
        ''' class fills them, so whoever builds the record sets them.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)


#End Region

    End Class ' End Of Class i_Depriciation

    ''' <summary>
    ''' Object representation of table i_DepriciationCalculation.
    ''' </summary>
    Public Class i_DepriciationCalculation

#Region "Class Constructors"

        ''' <summary>
        ''' Leaves every field Nothing. Values are then set one property at a time. ItemId,
        ''' OrgElementID, FinancialYearId and InventoryCategoryId still need values before the row
        ''' is written.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' All sixteen arguments are positional, and many share a type. Swapping two Nullable(Of
        ''' Integer) or two Nullable(Of Decimal) arguments still compiles but fills the wrong
        ''' column. Note that initialcost comes last, after lastmodifiedon, and not next to
        ''' actualvalue. Callers must follow exactly this order.
        ''' </summary>
        Public Sub New(ByVal depriciationcalculationid As Nullable(Of Integer), ByVal itemid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal depreciationmonth As Nullable(Of Date), ByVal financialyearid As Nullable(Of Integer), ByVal purchasedate As Nullable(Of Date), ByVal inventorycategoryid As Nullable(Of Integer), ByVal percentage As Nullable(Of Decimal), ByVal actualvalue As Nullable(Of Decimal), ByVal depriciation As Nullable(Of Decimal), ByVal bookvalue As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal initialcost As Nullable(Of Decimal))

            ' Fields are assigned directly rather than through the Overridable properties. A
            ' subclass that overrides a setter therefore does not see the values passed to this
            ' constructor.
            Me._DepriciationCalculationId = depriciationcalculationid
            Me._ItemId = itemid
            Me._OrgElementID = orgelementid
            Me._DepreciationMonth = depreciationmonth
            Me._FinancialYearId = financialyearid
            Me._PurchaseDate = purchasedate
            Me._InventoryCategoryId = inventorycategoryid
            Me._Percentage = percentage
            Me._ActualValue = actualvalue
            Me._Depriciation = depriciation
            Me._BookValue = bookvalue
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._InitialCost = initialcost
        End Sub

#End Region


#Region "Class Property Declarations"

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column DepriciationCalculationId which has the database type int (Primary key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepriciationCalculationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DepriciationCalculationId() As Nullable(Of Integer)
            Get
                Return Me._DepriciationCalculationId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' This key is an identity column marked read-only. SQL Server generates identity
                ' values on insert, so a value set here before an insert is not the key the
                ' database assigns.
                Me._DepriciationCalculationId = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column ItemId which has the database type int (Foreign key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ItemId", FkTableName:="i_Item", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ItemId() As Nullable(Of Integer)
            Get
                Return Me._ItemId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._ItemId = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column OrgElementID which has the database type int (Foreign key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementID() As Nullable(Of Integer)
            Get
                Return Me._OrgElementID
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._OrgElementID = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column DepreciationMonth which has the database type datetime and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="DepreciationMonth", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property DepreciationMonth() As Nullable(Of Date)
            Get
                Return Me._DepreciationMonth
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._DepreciationMonth = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column FinancialYearId which has the database type int (Foreign key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="FinancialYearId", FkTableName:="b_FinancialYear", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property FinancialYearId() As Nullable(Of Integer)
            Get
                Return Me._FinancialYearId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._FinancialYearId = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column PurchaseDate which has the database type datetime and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PurchaseDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property PurchaseDate() As Nullable(Of Date)
            Get
                Return Me._PurchaseDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._PurchaseDate = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column InventoryCategoryId which has the database type int (Foreign key) and don't allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InventoryCategoryId", FkTableName:="g_InventoryCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InventoryCategoryId() As Nullable(Of Integer)
            Get
                Return Me._InventoryCategoryId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._InventoryCategoryId = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column Percentage which has the database type numeric and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property Percentage() As Nullable(Of Decimal)
            Get
                Return Me._Percentage
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' The setter accepts any Decimal and does not check it. Range and scale are
                ' enforced only by the numeric(4,2) column.
                Me._Percentage = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column ActualValue which has the database type money and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ActualValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property ActualValue() As Nullable(Of Decimal)
            Get
                Return Me._ActualValue
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._ActualValue = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column Depriciation which has the database type money and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Depriciation", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Depriciation() As Nullable(Of Decimal)
            Get
                Return Me._Depriciation
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' Depriciation, ActualValue, BookValue and InitialCost are set independently.
                ' Nothing here keeps them consistent with each other or with Percentage.
                Me._Depriciation = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column BookValue which has the database type money and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="BookValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property BookValue() As Nullable(Of Decimal)
            Get
                Return Me._BookValue
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' BookValue is stored as given and not derived in this class from ActualValue or
                ' Depriciation.
                Me._BookValue = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column CreatedBy which has the database type int and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column CreatedOn which has the database type datetime and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column LastModifiedBy which has the database type int and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column LastModifiedOn which has the database type datetime and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' This property hold a database column value.
        ''' </summary>
        ''' <value> The property holds value of database column InitialCost which has the database type money and allows DbNull. </value>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InitialCost", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property InitialCost() As Nullable(Of Decimal)
            Get
                Return Me._InitialCost
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._InitialCost = value
            End Set
        End Property


#End Region

#Region "Class Variables Declarations"

        ''' <summary>
        ''' Every field is Nullable, including those whose column attribute says AllowDbNull:=False.
        ''' Here Nothing only means "not set". ItemId, OrgElementID, FinancialYearId and
        ''' InventoryCategoryId map to non-null columns and need a value before the row is written.
        ''' </summary>
        Private _DepriciationCalculationId As Nullable(Of Integer)
        ''' <summary>
        ''' ItemId is marked as a foreign key to i_Item and is non-null. It must name an existing
        ''' item row.
        ''' </summary>
        Private _ItemId As Nullable(Of Integer)
        ''' <summary>
        ''' OrgElementID is marked as a foreign key to g_OrgElement and is non-null. It must name an
        ''' existing row there.
        ''' </summary>
        Private _OrgElementID As Nullable(Of Integer)
        ''' <summary>
        ''' DepreciationMonth maps to datetime and allows null. Like the other datetime columns, it
        ''' cannot hold Date.MinValue, and it rounds times to steps of about three milliseconds.
        ''' </summary>
        Private _DepreciationMonth As Nullable(Of Date)
        ''' <summary>
        ''' FinancialYearId is marked as a foreign key to b_FinancialYear and is non-null. It must
        ''' name an existing row there.
        ''' </summary>
        Private _FinancialYearId As Nullable(Of Integer)
        ''' <summary>
        ''' PurchaseDate maps to datetime and allows null. Like the other datetime columns, it
        ''' cannot hold Date.MinValue.
        ''' </summary>
        Private _PurchaseDate As Nullable(Of Date)
        ''' <summary>
        ''' InventoryCategoryId is marked as a foreign key to g_InventoryCategory and is non-null.
        ''' It must name an existing category row.
        ''' </summary>
        Private _InventoryCategoryId As Nullable(Of Integer)
        ''' <summary>
        ''' Percentage maps to numeric(4,2), as in i_Depriciation. For example, 12.5 is stored as
        ''' 12.50, while 100 or more does not fit. Unlike the rule's column, this one allows null.
        ''' </summary>
        Private _Percentage As Nullable(Of Decimal)
        ''' <summary>
        ''' ActualValue, Depriciation, BookValue and InitialCost map to money, which keeps four
        ''' decimal places. A Decimal with more places than that cannot keep them all in these
        ''' columns. All four allow null.
        ''' </summary>
        Private _ActualValue As Nullable(Of Decimal)
        Private _Depriciation As Nullable(Of Decimal)
        Private _BookValue As Nullable(Of Decimal)
        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn allow null. Nothing in this
        ''' class fills them, so whoever builds the record sets them.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)
        ''' <summary>
        ''' InitialCost maps to money like the other amounts, so only four decimal places fit. It
        ''' allows null.
        ''' </summary>
        Private _InitialCost As Nullable(Of Decimal)


#End Region

    End Class ' End Of Class i_DepriciationCalculation

End Namespace
