' Holds one account-balancing record as a plain data object. Each public property wraps a private
' nullable backing field and carries an AdDbColumnInfoAttribute that describes the matching
' database column: its type, size, nullability, key status and foreign-key target. Values arrive
' through the fourteen-argument constructor, which copies each argument straight into its field,
' or through the property setters. No member validates, converts or derives anything, so whatever
' a caller stores is exactly what the getters return. Every property is Overridable, so a derived
' type can intercept reads and writes.
Imports System
Imports AdDataAccessComponent

Namespace Model
Public Class x_AccountBalancing

    #Region "Constructors"

    ''' <summary>
    ''' Leaves every backing field at its default of Nothing, the key included, so a caller can fill
    ''' properties one at a time. Any property never assigned reads back as Nothing, not as zero.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional, and several neighbours share a type: accountid, accountheadid and
    ''' accountnumber are all Integer?, and interestamount and currentinterest are both Decimal?.
    ''' Swapping two of them compiles and silently stores each value in the other's field. Nothing
    ''' is accepted for every argument, including those whose columns the attributes mark
    ''' AllowDbNull:=False.
    ''' </summary>
    Public Sub New(ByVal accountbalancingid As Integer?, ByVal accountid As Integer?, ByVal accountheadid As Integer?, _
                   ByVal accountnumber As Integer?, ByVal name As String, ByVal lotnumber As Integer?, _
                   ByVal balance As Decimal?, ByVal lasttransactiondate As Date?, ByVal interestamount As Decimal?, _
                   ByVal currentinterest As Decimal?, ByVal createdby As Integer?, ByVal createdon As DateTime?, _
                   ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)

        ' The key is assigned like any other field, even though its attribute marks it identity,
        ' auto-increment and read-only. The class enforces none of those flags itself.
        _AccountBalancingId = accountbalancingid
        _AccountId = accountid
        _AccountHeadId = accountheadid
        _AccountNumber = accountnumber
        ' The string is stored as given, with no trimming and no check against the size of 255
        ' declared on the Name column.
        _Name = name
        _LotNumber = lotnumber
        _Balance = balance
        _LastTransactionDate = lasttransactiondate
        _InterestAmount = interestamount
        _CurrentInterest = currentinterest
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    #End Region

    ''' <summary>
    ''' Describes the primary key column: Int32, not null, identity, auto-increment and read-only,
    ''' with SqlInt32 as the provider type. The property still has a public setter, so these flags
    ''' only describe the column to whatever code reads the attribute.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountBalancingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountBalancingId As Integer?
        Get
            Return _AccountBalancingId
        End Get
        Set(ByVal value As Integer?)
            _AccountBalancingId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the key. It is Nothing after the parameterless constructor until the
    ''' setter or the other constructor assigns it.
    ''' </summary>
    Private _AccountBalancingId As Integer?

    ''' <summary>
    ''' Foreign key to the AccountId column of b_Account. The column disallows null, but the
    ''' Integer? property still allows Nothing, and nothing in this class prevents it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId As Integer?
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Integer?)
            _AccountId = value
        End Set
    End Property
    Private _AccountId As Integer?

    ''' <summary>
    ''' Foreign key to the AccountHeadId column of g_AccountHead. As with AccountId, the column is
    ''' declared not null while the property type still allows Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId As Integer?
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As Integer?)
            _AccountHeadId = value
        End Set
    End Property
    Private _AccountHeadId As Integer?

    ''' <summary>
    ''' A nullable int that is not a foreign key. The class keeps it independent of AccountId;
    ''' assigning one never changes the other.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountNumber As Integer?
        Get
            Return _AccountNumber
        End Get
        Set(ByVal value As Integer?)
            _AccountNumber = value
        End Set
    End Property
    Private _AccountNumber As Integer?

    ''' <summary>
    ''' Described as a nullable varchar of size 255. A String property can hold Nothing, which the
    ''' column's AllowDbNull:=True permits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String

    ''' <summary>
    ''' A nullable int column with no foreign-key link. It is kept as given, with no range check.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LotNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LotNumber As Integer?
        Get
            Return _LotNumber
        End Get
        Set(ByVal value As Integer?)
            _LotNumber = value
        End Set
    End Property
    Private _LotNumber As Integer?

    ''' <summary>
    ''' Maps to a not-null money column with SqlMoney as the provider type. SQL Server money keeps
    ''' four decimal places, so a Decimal with more places or a larger magnitude than money allows
    ''' is accepted here unchecked.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Balance As Decimal?
        Get
            ' Returns the stored value only; the getter never computes anything from the interest
            ' fields or the transaction date.
            Return _Balance
        End Get
        Set(ByVal value As Decimal?)
            _Balance = value
        End Set
    End Property
    Private _Balance As Decimal?

    ''' <summary>
    ''' Uses Date? where the audit fields use DateTime?. In Visual Basic Date is the same type as
    ''' System.DateTime, so both behave identically. The column is a nullable SQL datetime.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastTransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastTransactionDate As Date?
        Get
            Return _LastTransactionDate
        End Get
        Set(ByVal value As Date?)
            _LastTransactionDate = value
        End Set
    End Property
    Private _LastTransactionDate As Date?

    ''' <summary>
    ''' A nullable money column. The class never links this value to Balance or CurrentInterest; any
    ''' such calculation has to be done by callers before they set it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property InterestAmount As Decimal?
        Get
            Return _InterestAmount
        End Get
        Set(ByVal value As Decimal?)
            _InterestAmount = value
        End Set
    End Property
    Private _InterestAmount As Decimal?

    ''' <summary>
    ''' A separate nullable money column from InterestAmount. Each of the two interest values is
    ''' stored independently, and setting one leaves the other unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="CurrentInterest", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property CurrentInterest As Decimal?
        Get
            Return _CurrentInterest
        End Get
        Set(ByVal value As Decimal?)
            _CurrentInterest = value
        End Set
    End Property
    Private _CurrentInterest As Decimal?

    ''' <summary>
    ''' Audit column, a nullable int. This class never fills it automatically; the constructor
    ''' argument or the setter is the only source of its value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Integer?

    ''' <summary>
    ''' Audit timestamp, a nullable SQL datetime. It is not stamped on construction, so it stays
    ''' Nothing unless a caller supplies it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As DateTime?

    ''' <summary>
    ''' Audit column recording the last modifier as a nullable int. Like CreatedBy, it changes only
    ''' through the constructor or this setter.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Integer?

    ''' <summary>
    ''' Last audit timestamp, a nullable SQL datetime. Setting other properties does not refresh it;
    ''' a caller has to update it explicitly when a change should be recorded.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the last audit timestamp. The constructor copies lastmodifiedon here as
    ''' its final assignment.
    ''' </summary>
    Private _LastModifiedOn As DateTime?

End Class
End Namespace
