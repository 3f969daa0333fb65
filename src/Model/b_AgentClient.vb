' Holds one row of agent-client account data as a plain in-memory object whose properties mirror
' database columns. Each property carries an AdDbColumnInfo attribute that records the column
' name, SQL type, size, nullability, key and foreign-key details. Values come in through the long
' constructor, which copies its arguments into the private fields, or through the property
' setters, and they go out through the getters. No member validates, converts or computes
' anything. Every numeric and date field is Nullable, so a database NULL can be held as Nothing.
Option Explicit On 
Option Strict On 


Namespace Model
    
    ''' <summary>
    ''' The 26 private fields below are the only state this class declares; whatever AdEntity adds
    ''' is separate. Every property is Overridable, so a subclass can intercept the reads and writes
    ''' of any single column.
    ''' </summary>
    Public Class b_AgentClient
        Inherits AdEntity

#Region " Class Member Declarations "
        ''' <summary>
        ''' Each name in a shared declaration gets its own Nullable(Of Integer) storage. HasValue =
        ''' False stands for a NULL column, or for an identity key the database has not yet
        ''' assigned.
        ''' </summary>
        Private _AgentClientId, _AgentId, _TitleId As Nullable(Of Integer)
        ''' <summary>
        ''' String is a reference type, so Nothing already represents NULL without a Nullable
        ''' wrapper. The 100-character column limit recorded on the properties is not checked here.
        ''' </summary>
        Private _Name1, _Name2, _Name3 As String
        Private _AddressId As Nullable(Of Integer)
        ''' <summary>
        ''' Money columns are held as Decimal. The SQL money type keeps four decimal places and a
        ''' far smaller range than Decimal, so a value that fits here may not fit the column.
        ''' </summary>
        Private _InstallmentAmount As Nullable(Of Decimal)
        ''' <summary>
        ''' Audit fields. Nothing in this class fills them in automatically, so a caller that wants
        ''' them recorded must set them explicitly.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Stored as Decimal with every digit the caller supplies. The column metadata on the
        ''' InterestRate property limits the database value to two decimal places.
        ''' </summary>
        Private _InterestRate As Nullable(Of Decimal)
        ''' <summary>
        ''' The deposit date, period and unit are stored independently. No member here combines them
        ''' into a maturity date.
        ''' </summary>
        Private _DepositDate As Nullable(Of DateTime)
        Private _DepositPeriod, _DepositUnit As Nullable(Of Integer)
        ''' <summary>
        ''' MaturityDate and MaturityAmount are stored exactly as given and are not derived from the
        ''' deposit fields, the interest rate or the balances.
        ''' </summary>
        Private _MaturityDate As Nullable(Of DateTime)
        Private _MaturityAmount As Nullable(Of Decimal)
        ''' <summary>
        ''' Plain integer codes with no range or lookup check in this class. Any Integer value, or
        ''' Nothing, is accepted.
        ''' </summary>
        Private _LotNumber, _AccountStatusCode As Nullable(Of Integer)
        ''' <summary>
        ''' The metadata on both properties records a database default of 0, but these fields start
        ''' as Nothing in a new instance. The default is not applied by this class.
        ''' </summary>
        Private _OpeningBalance, _Balance As Nullable(Of Decimal)
        ''' <summary>
        ''' OccupationCode refers to a differently named column, CodeId in b_Code, according to its
        ''' property metadata. AccountClientNumber is not marked unique.
        ''' </summary>
        Private _AccountClientNumber, _OccupationCode As Nullable(Of Integer)
        Private _LastInterestChargedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' ClientCategoryId is not flagged as a foreign key in its metadata, unlike TitleId,
        ''' AddressId and OccupationCode.
        ''' </summary>
        Private _ClientCategoryId As Nullable(Of Integer)
#End Region

#Region " Constructors "
        ''' <summary>
        ''' Builds an empty instance for callers that fill it property by property. Every Nullable
        ''' field starts with HasValue = False and every string is Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Positional constructor taking all 26 values in the same order as the field declarations.
        ''' Many neighbouring parameters share a type, so swapped arguments compile without warning.
        ''' For example, exchanging agentid and titleid silently stores each in the other's field.
        ''' Under Option Strict On, a plain Integer, Decimal or DateTime argument still widens
        ''' implicitly to its Nullable form, and Nothing may be passed for any parameter.
        ''' </summary>
        Public Sub New(ByVal agentclientid As Nullable(Of Integer), _
                       ByVal agentid As Nullable(Of Integer), _
                       ByVal titleid As Nullable(Of Integer), _
                       ByVal name1 As String, _
                       ByVal name2 As String, _
                       ByVal name3 As String, _
                       ByVal addressid As Nullable(Of Integer), _
                       ByVal installmentamount As Nullable(Of Decimal), _
                       ByVal createdby As Nullable(Of Integer), _
                       ByVal createdon As Nullable(Of DateTime), _
                       ByVal lastmodifiedby As Nullable(Of Integer), _
                       ByVal lastmodifiedon As Nullable(Of DateTime), _
                       ByVal interestrate As Nullable(Of Decimal), _
                       ByVal depositdate As Nullable(Of DateTime), _
                       ByVal depositperiod As Nullable(Of Integer), _
                       ByVal depositunit As Nullable(Of Integer), _
                       ByVal maturitydate As Nullable(Of DateTime), _
                       ByVal maturityamount As Nullable(Of Decimal), _
                       ByVal lotnumber As Nullable(Of Integer), _
                       ByVal accountstatuscode As Nullable(Of Integer), _
                       ByVal openingbalance As Nullable(Of Decimal), _
                       ByVal balance As Nullable(Of Decimal), _
                       ByVal accountclientnumber As Nullable(Of Integer), _
                       ByVal occupationcode As Nullable(Of Integer), _
                       ByVal lastinterestchargedon As Nullable(Of DateTime), _
                       ByVal clientcategoryid As Nullable(Of Integer))
            ' Assigns the backing fields directly rather than going through the properties. An
            ' Overridable setter replaced in a subclass therefore does not run for values supplied
            ' here.
            _AgentClientId = agentclientid
            _AgentId = agentid
            _TitleId = titleid
            ' Strings are stored as passed, with no trimming and no length check. Nothing and an
            ' empty string remain distinct values.
            _Name1 = name1
            _Name2 = name2
            _Name3 = name3
            _AddressId = addressid
            _InstallmentAmount = installmentamount
            ' The audit values are taken as given. Passing Nothing leaves them unset rather than
            ' defaulting to the current user or time.
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _InterestRate = interestrate
            _DepositDate = depositdate
            _DepositPeriod = depositperiod
            _DepositUnit = depositunit
            _MaturityDate = maturitydate
            _MaturityAmount = maturityamount
            _LotNumber = lotnumber
            _AccountStatusCode = accountstatuscode
            ' OpeningBalance and Balance are independent. Balance is not initialised from
            ' OpeningBalance when one of them is Nothing.
            _OpeningBalance = openingbalance
            _Balance = balance
            _AccountClientNumber = accountclientnumber
            _OccupationCode = occupationcode
            _LastInterestChargedOn = lastinterestchargedon
            ' The last of the 26 assignments. Each parameter maps to exactly one field and none is
            ' skipped or reused.
            _ClientCategoryId = clientcategoryid
        End Sub
#End Region

#Region " Class Property Declarations "

        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        ' Note: This property is tagged as AllowDBNull = false.
        ' 
        ' This column represents the primary key on the table.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property AgentClientId() As Nullable(Of Integer)
            Get
                ' Inside a Get block, assigning to the property's own name sets the return value
                ' rather than calling the property again. Every getter in this class uses this
                ' form.
                AgentClientId = _AgentClientId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                ' The metadata marks this column as identity, auto-increment and read-only, yet
                ' the setter accepts any value, including Nothing. The class itself enforces none
                ' of those flags.
                _AgentClientId = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        ' Note: This property is tagged as AllowDBNull = false.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property AgentId() As Nullable(Of Integer)
            Get
                ' The metadata records AllowDbNull = False, but the property type is Nullable, so
                ' a missing AgentId is held here as Nothing without error.
                AgentId = _AgentId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                ' AgentId is not flagged as a foreign key in its metadata, so no referenced table
                ' is recorded for it.
                _AgentId = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        ' Note: This column represents a Foreign key.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TitleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TitleId", FkTableName:="g_Title", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property TitleId() As Nullable(Of Integer)
            Get
                ' The referenced column is TitleId in g_Title. The value is not checked against
                ' that table here.
                TitleId = _TitleId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _TitleId = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "varchar", size of database field is 100.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
              Public Overridable Property Name1() As String
            Get
                ' The first of three name columns. Their metadata is identical apart from the
                ' column name.
                Name1 = _Name1
            End Get

            Set(ByVal Value As String)
                ' A string longer than the 100-character ColumnSize is stored unchanged here. Any
                ' limit applies only where the value reaches the database.
                _Name1 = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "varchar", size of database field is 100.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
              Public Overridable Property Name2() As String
            Get
                Name2 = _Name2
            End Get

            Set(ByVal Value As String)
                ' Same storage rules as Name1: Nothing, empty and over-length strings are all kept
                ' as given.
                _Name2 = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "varchar", size of database field is 100.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
              Public Overridable Property Name3() As String
            Get
                Name3 = _Name3
            End Get

            Set(ByVal Value As String)
                ' Same storage rules as Name1 and Name2.
                _Name3 = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        ' Note: This column represents a Foreign key.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", FkTableName:="b_Address", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property AddressId() As Nullable(Of Integer)
            Get
                ' The referenced column is AddressId in b_Address. Nothing leaves the row without
                ' an address link, which the metadata allows.
                AddressId = _AddressId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _AddressId = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "money", size of database field is 8.
        ' 
        ' Note: This property is tagged as AllowDBNull = false.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InstallmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
              Public Overridable Property InstallmentAmount() As Nullable(Of Decimal)
            Get
                ' InstallmentAmount is money with AllowDbNull = False. The Nullable type still
                ' lets it hold Nothing until a value is assigned.
                InstallmentAmount = _InstallmentAmount
            End Get

            Set(ByVal Value As Nullable(Of Decimal))
                _InstallmentAmount = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="Holds the user id who entered the record.", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                ' The creating user's id, per the column description. It is an Integer with no
                ' lookup performed here.
                CreatedBy = _CreatedBy
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "datetime", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Holds the date on which record created.", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
              Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                ' The creation time as a SQL datetime, which accepts dates from 1753 onward only.
                ' DateTime.MinValue, the default for a non-nullable DateTime, falls outside that
                ' range.
                CreatedOn = _CreatedOn
            End Get

            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="Holds the user id who recently modified the record.", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                ' The modifying user's id. The setter does not update LastModifiedOn at the same
                ' time; the two are set separately.
                LastModifiedBy = _LastModifiedBy
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "datetime", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Holds the date on which record last modified.", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
              Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                ' Setting this property does not touch CreatedOn, and no ordering between the two
                ' audit times is checked.
                LastModifiedOn = _LastModifiedOn
            End Get

            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "numeric", size of database field is 17.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=15, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
              Public Overridable Property InterestRate() As Nullable(Of Decimal)
            Get
                ' The metadata describes numeric(15,2): up to 13 digits before the decimal point
                ' and 2 after. A rate of 12.5 fits that shape, while 12.125 carries one more
                ' decimal place than the column scale. The Decimal held here keeps all the digits.
                InterestRate = _InterestRate
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _InterestRate = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "datetime", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DepositDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
              Public Overridable Property DepositDate() As Nullable(Of DateTime)
            Get
                ' A SQL datetime column, so the same lower bound of 1753 applies as for CreatedOn.
                DepositDate = _DepositDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _DepositDate = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DepositPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property DepositPeriod() As Nullable(Of Integer)
            Get
                ' DepositPeriod is a plain integer. Zero and negative values are accepted here.
                DepositPeriod = _DepositPeriod
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _DepositPeriod = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DepositUnit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property DepositUnit() As Nullable(Of Integer)
            Get
                ' DepositUnit is stored as an integer code with no lookup or foreign-key flag
                ' recorded.
                DepositUnit = _DepositUnit
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _DepositUnit = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "datetime", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
              Public Overridable Property MaturityDate() As Nullable(Of DateTime)
            Get
                ' MaturityDate is not computed or checked here. It may even fall before
                ' DepositDate.
                MaturityDate = _MaturityDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _MaturityDate = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "money", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MaturityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
              Public Overridable Property MaturityAmount() As Nullable(Of Decimal)
            Get
                ' MaturityAmount is money and may be Nothing. Nothing here derives it from Balance
                ' or InterestRate.
                MaturityAmount = _MaturityAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _MaturityAmount = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LotNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property LotNumber() As Nullable(Of Integer)
            Get
                ' LotNumber is a nullable integer with no uniqueness recorded in its metadata.
                LotNumber = _LotNumber
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LotNumber = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountStatusCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property AccountStatusCode() As Nullable(Of Integer)
            Get
                ' AccountStatusCode is stored as a raw integer code. The metadata does not flag it
                ' as a foreign key.
                AccountStatusCode = _AccountStatusCode
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountStatusCode = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "money", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
              Public Overridable Property OpeningBalance() As Nullable(Of Decimal)
            Get
                ' HasDefaultValue = True with DefaultValue = 0 describes the database column only.
                ' A new instance of this class still reports Nothing.
                OpeningBalance = _OpeningBalance
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _OpeningBalance = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "money", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
              Public Overridable Property Balance() As Nullable(Of Decimal)
            Get
                ' Balance also has a database default of 0 in its metadata. Setting it does not
                ' change OpeningBalance.
                Balance = _Balance
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _Balance = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountClientNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property AccountClientNumber() As Nullable(Of Integer)
            Get
                ' AccountClientNumber is marked IsUnique = False in its metadata, so duplicates
                ' across rows are not ruled out by anything shown here.
                AccountClientNumber = _AccountClientNumber
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountClientNumber = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        ' Note: This column represents a Foreign key.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OccupationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property OccupationCode() As Nullable(Of Integer)
            Get
                ' The property name OccupationCode differs from the referenced column CodeId in
                ' b_Code. Code that joins on the names must use the FkColumnName value.
                OccupationCode = _OccupationCode
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _OccupationCode = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "datetime", size of database field is 8.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastInterestChargedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
              Public Overridable Property LastInterestChargedOn() As Nullable(Of DateTime)
            Get
                ' LastInterestChargedOn is a SQL datetime. It is not updated automatically when
                ' InterestRate or Balance changes.
                LastInterestChargedOn = _LastInterestChargedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastInterestChargedOn = Value
            End Set
        End Property
        ' Summary
        ' Data type of this property is "int", size of database field is 4.
        ' 
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ClientCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
              Public Overridable Property ClientCategoryId() As Nullable(Of Integer)
            Get
                ' ClientCategoryId is a nullable integer with no foreign-key flag, so no
                ' referenced table is recorded.
                ClientCategoryId = _ClientCategoryId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' Like every setter here, this one stores the value as given, including Nothing.
                _ClientCategoryId = Value
            End Set
        End Property
#End Region


    End Class

End Namespace
