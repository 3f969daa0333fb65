' Holds one row of overdue and provisioning figures for an account as a plain mutable object, with
' one nullable private field behind each public property. Each property carries an
' AdDbColumnInfoAttribute whose arguments describe the matching column: its name, database type,
' size, nullability, identity and key flags, and foreign-key target. An object is filled either
' through the setters after the parameterless constructor, or all at once through the constructor
' that takes one argument per field. No member computes, validates or cross-checks anything, so
' any relation between the overdue sums, balance, amounts, percentages and provisions has to be
' kept by the code that sets them.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. The full
''' constructor writes the private fields directly, so values passed through it never run an
''' overridden setter.
''' </summary>
Public Class x_NPATransaction

    ''' <summary>
    ''' The attribute on NPATransactionId describes this column as an identity, auto-increment,
    ''' read-only primary key. An object built with the parameterless constructor therefore has no
    ''' id here until something assigns one.
    ''' </summary>
    Private _NPATransactionId As Integer?
    ''' <summary>
    ''' Every field is a Nullable type, so Nothing stands for "no value" in memory. This holds for
    ''' AccountId too, even though its column is described with AllowDbNull False, and nothing in
    ''' this class stops it from being left as Nothing.
    ''' </summary>
    Private _AccountId As Integer?
    Private _NPACalculationDate As Date?
    Private _NoOfInstallmentsOverdue As Integer?
    Private _DefaultDate As Date?
    ''' <summary>
    ''' The three overdue components are held in separate fields, and no member here adds them
    ''' together.
    ''' </summary>
    Private _PrincipleOverdue As Decimal?
    Private _InterestOverdue As Decimal?
    Private _MiscelenousOverdue As Decimal?
    Private _Balance As Decimal?
    Private _NPAMasterId As Integer?
    Private _CreatedBy As Integer?
    Private _CreatedOn As Date?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As Date?
    ''' <summary>
    ''' The security and secured/unsecured fields are independent stored values rather than derived
    ''' ones. For example, setting SecuredAmount to 1000 and SecuredPercentage to 10 leaves
    ''' SecuredProvision at whatever it already held.
    ''' </summary>
    Private _SecurityAmount As Decimal?
    Private _SecuredAmount As Decimal?
    Private _SecuredPercentage As Decimal?
    Private _SecuredProvision As Decimal?
    Private _UnSecuredAmount As Decimal?
    Private _UnSecuredPercentage As Decimal?
    Private _UnSecuredProvision As Decimal?

    ''' <summary>
    ''' An object made here has all 21 fields set to Nothing, so each value must be supplied later
    ''' through the setters.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and each is stored in the field of the same name. Many neighbouring
    ''' parameters share a type (Integer?, Date?, Decimal?), so swapping two of them, such as
    ''' securedamount and securedpercentage, still compiles but puts each value in the other's
    ''' field. Passing named arguments protects against this. Each argument is a Nullable value
    ''' type, so the object holds its own copy and later changes to the caller's variables do not
    ''' reach it.
    ''' </summary>
    Public Sub New(ByVal npatransactionid As Integer?, ByVal accountid As Integer?, ByVal npacalculationdate As Date?, ByVal noofinstallmentsoverdue As Integer?, ByVal defaultdate As Date?, ByVal principleoverdue As Decimal?, ByVal interestoverdue As Decimal?, ByVal miscelenousoverdue As Decimal?, ByVal balance As Decimal?, ByVal npamasterid As Integer?, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?, ByVal securityamount As Decimal?, ByVal securedamount As Decimal?, ByVal securedpercentage As Decimal?, ByVal securedprovision As Decimal?, ByVal unsecuredamount As Decimal?, ByVal unsecuredpercentage As Decimal?, ByVal unsecuredprovision As Decimal?)
        Me._NPATransactionId = npatransactionid
        Me._AccountId = accountid
        Me._NPACalculationDate = npacalculationdate
        Me._NoOfInstallmentsOverdue = noofinstallmentsoverdue
        Me._DefaultDate = defaultdate
        Me._PrincipleOverdue = principleoverdue
        Me._InterestOverdue = interestoverdue
        Me._MiscelenousOverdue = miscelenousoverdue
        Me._Balance = balance
        Me._NPAMasterId = npamasterid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._SecurityAmount = securityamount
        Me._SecuredAmount = securedamount
        Me._SecuredPercentage = securedpercentage
        Me._SecuredProvision = securedprovision
        Me._UnSecuredAmount = unsecuredamount
        Me._UnSecuredPercentage = unsecuredpercentage
        Me._UnSecuredProvision = unsecuredprovision
    End Sub

    ''' <summary>
    ''' The column is described as non-null, identity, auto-increment, read-only and primary key. It
    ''' is the only key column described in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPATransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property NPATransactionId() As Integer?
        Get
            Return Me._NPATransactionId
        End Get
        Set(ByVal value As Integer?)
            ' The setter accepts any value, including Nothing, so the read-only flag in the
            ' attribute is only a description for whatever reads it; this property does not
            ' enforce it.
            Me._NPATransactionId = value
        End Set
    End Property

    ''' <summary>
    ''' The column is described as a foreign key to AccountId in b_Account, and it is one of only
    ''' two columns here marked AllowDbNull False, the other being NPATransactionId. ColumnOrdinal
    ''' is 0 on every attribute in this class, so columns are told apart only by ColumnName, which
    ''' equals the property name in each case.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property AccountId() As Integer?
        Get
            Return Me._AccountId
        End Get
        Set(ByVal value As Integer?)
            Me._AccountId = value
        End Set
    End Property

    ''' <summary>
    ''' The column is described as a SQL Server datetime (SqlDateTime) with a scale of 3, so it
    ''' keeps time only to within milliseconds. Its range is narrower than that of a .NET Date, so a
    ''' very early Date held here cannot be stored in the column as described.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="NPACalculationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property NPACalculationDate() As Date?
        Get
            Return Me._NPACalculationDate
        End Get
        Set(ByVal value As Date?)
            Me._NPACalculationDate = value
        End Set
    End Property

    ''' <summary>
    ''' The count is a plain Integer?, and nothing here keeps it non-negative or ties it to
    ''' DefaultDate or to the overdue amounts.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NoOfInstallmentsOverdue", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property NoOfInstallmentsOverdue() As Integer?
        Get
            Return Me._NoOfInstallmentsOverdue
        End Get
        Set(ByVal value As Integer?)
            Me._NoOfInstallmentsOverdue = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultDate and NPACalculationDate are set independently, and no member checks which one
    ''' comes first.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DefaultDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property DefaultDate() As Date?
        Get
            Return Me._DefaultDate
        End Get
        Set(ByVal value As Date?)
            Me._DefaultDate = value
        End Set
    End Property

    ''' <summary>
    ''' The column is described as SQL Server money (SqlMoney), which keeps four digits after the
    ''' decimal point. A Decimal with more digits, such as 10.123456, has more precision than the
    ''' column as described can hold.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PrincipleOverdue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
     Public Overridable Property PrincipleOverdue() As Decimal?
        Get
            Return Me._PrincipleOverdue
        End Get
        Set(ByVal value As Decimal?)
            Me._PrincipleOverdue = value
        End Set
    End Property

    ''' <summary>
    ''' This is stored separately from PrincipleOverdue and MiscelenousOverdue, and the same money
    ''' description applies: four fractional digits and nullable.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestOverdue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
     Public Overridable Property InterestOverdue() As Decimal?
        Get
            Return Me._InterestOverdue
        End Get
        Set(ByVal value As Decimal?)
            Me._InterestOverdue = value
        End Set
    End Property

    ''' <summary>
    ''' This is the third overdue component. Like the other two, it is nullable and described as
    ''' money, and no member folds it into any total.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MiscelenousOverdue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
     Public Overridable Property MiscelenousOverdue() As Decimal?
        Get
            Return Me._MiscelenousOverdue
        End Get
        Set(ByVal value As Decimal?)
            Me._MiscelenousOverdue = value
        End Set
    End Property

    ''' <summary>
    ''' Balance is not derived from the overdue fields. If PrincipleOverdue is 500, InterestOverdue
    ''' is 40 and MiscelenousOverdue is 10, Balance still holds whatever was last assigned to it,
    ''' not 550.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
     Public Overridable Property Balance() As Decimal?
        Get
            Return Me._Balance
        End Get
        Set(ByVal value As Decimal?)
            Me._Balance = value
        End Set
    End Property

    ''' <summary>
    ''' The column is described as a foreign key to NPAMasterId in b_NPAMaster. Unlike AccountId, it
    ''' is described as nullable, so a row can exist without this link.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPAMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="NPAMasterId", FkTableName:="b_NPAMaster", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property NPAMasterId() As Integer?
        Get
            Return Me._NPAMasterId
        End Get
        Set(ByVal value As Integer?)
            Me._NPAMasterId = value
        End Set
    End Property

    ''' <summary>
    ''' The audit columns are ordinary settable values. Nothing here stamps the user or time
    ''' automatically, and none of the user ids are described as foreign keys.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property CreatedBy() As Integer?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Integer?)
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn carries the same datetime description as the other date columns, and the class
    ''' does not set it when the object is built.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property CreatedOn() As Date?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As Date?)
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy is independent of CreatedBy, and nothing here requires them to differ or to
    ''' be set together.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            Me._LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here updates LastModifiedOn when another property changes, so it only changes when
    ''' it is assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property LastModifiedOn() As Date?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As Date?)
            Me._LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' SecurityAmount is a separate column from SecuredAmount and UnSecuredAmount. No member
    ''' compares it with them or splits it between them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SecurityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SecurityAmount() As Decimal?
        Get
            Return Me._SecurityAmount
        End Get
        Set(ByVal value As Decimal?)
            Me._SecurityAmount = value
        End Set
    End Property

    ''' <summary>
    ''' SecuredAmount is stored as given. Adding it to UnSecuredAmount is not checked against
    ''' SecurityAmount or Balance.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SecuredAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SecuredAmount() As Decimal?
        Get
            Return Me._SecuredAmount
        End Get
        Set(ByVal value As Decimal?)
            Me._SecuredAmount = value
        End Set
    End Property

    ''' <summary>
    ''' SecuredPercentage is described as a money column rather than a numeric one, so it keeps up
    ''' to four fractional digits. Nothing here limits it to a range such as 0 through 100.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SecuredPercentage", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SecuredPercentage() As Decimal?
        Get
            Return Me._SecuredPercentage
        End Get
        Set(ByVal value As Decimal?)
            Me._SecuredPercentage = value
        End Set
    End Property

    ''' <summary>
    ''' SecuredProvision is not computed from SecuredAmount and SecuredPercentage. With 1000 and 10
    ''' set, this value stays Nothing unless it is assigned directly.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SecuredProvision", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SecuredProvision() As Decimal?
        Get
            Return Me._SecuredProvision
        End Get
        Set(ByVal value As Decimal?)
            Me._SecuredProvision = value
        End Set
    End Property

    ''' <summary>
    ''' UnSecuredAmount is independent of SecuredAmount and SecurityAmount, and no member checks it
    ''' against them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="UnSecuredAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property UnSecuredAmount() As Decimal?
        Get
            Return Me._UnSecuredAmount
        End Get
        Set(ByVal value As Decimal?)
            Me._UnSecuredAmount = value
        End Set
    End Property

    ''' <summary>
    ''' UnSecuredPercentage is described differently from SecuredPercentage: a numeric (SqlDecimal)
    ''' column with precision 10, scale 0 and size 17. As described, the column has no digits after
    ''' the decimal point, so the fractional part of a value such as 12.5 has no place in it, while
    ''' SecuredPercentage's money column does.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="UnSecuredPercentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property UnSecuredPercentage() As Decimal?
        Get
            Return Me._UnSecuredPercentage
        End Get
        Set(ByVal value As Decimal?)
            Me._UnSecuredPercentage = value
        End Set
    End Property

    ''' <summary>
    ''' UnSecuredProvision is not derived from UnSecuredAmount times UnSecuredPercentage. With 2000
    ''' and 15 set, this value remains whatever was last assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="UnSecuredProvision", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property UnSecuredProvision() As Decimal?
        Get
            Return Me._UnSecuredProvision
        End Get
        Set(ByVal value As Decimal?)
            Me._UnSecuredProvision = value
        End Set
    End Property

End Class
End Namespace
