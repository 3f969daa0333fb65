' Holds one investment record as a flat set of nullable values, each field paired with an
' overridable property whose attribute declares the database column it maps to: its name, DbType,
' SQL type, size, nullability and key or foreign-key links. Values get in through one of two
' routes. The parameterless constructor can be followed by property sets, or the positional
' constructor can copy each argument into its field in declaration order. No member validates,
' converts or cross-checks anything: getters return and setters store exactly what they receive.
' Limits such as string lengths, money scale and the read-only identity key therefore exist only
' as attribute metadata for whatever reads it.
Namespace Model
''' <summary>
''' Every column-bearing member is Overridable, so a derived type can replace any getter or setter,
''' for example to add checks, without changing callers. The base AdEntity is constructed first in
''' both constructors.
''' </summary>
Public Class b_Investment
    Inherits AdEntity

#Region "Class Level Variables And Default Constructor"

    ''' <summary>
    ''' Nothing on an instance built with the parameterless constructor. The InvestmentId attribute
    ''' declares this column as identity and auto-increment, so code creating a new record has no id
    ''' of its own to put here.
    ''' </summary>
    Private _InvestmentId As Nullable(Of Int32)
    ''' <summary>
    ''' Holds only the number of the linked account; no account object is loaded or kept alongside
    ''' it.
    ''' </summary>
    Private _Accountid As Nullable(Of Int32)
    ''' <summary>
    ''' _InvestmentTypeId and _InvestTypeId further down are separate Int32 columns with
    ''' near-identical names. The constructor takes them as its 3rd and 7th arguments, so keep them
    ''' apart when filling either.
    ''' </summary>
    Private _InvestmentTypeId As Nullable(Of Int32)
    ''' <summary>
    ''' _ReceiptNo is the single field whose column is nvarchar; every other string column in this
    ''' class is varchar.
    ''' </summary>
    Private _ReceiptNo As String
    ''' <summary>
    ''' Int32 counts are whole numbers up to 2,147,483,647, and the same range applies to _NoOfUnit
    ''' below.
    ''' </summary>
    Private _NoOfShares As Nullable(Of Int32)
    ''' <summary>
    ''' Boolean fields such as _IsSLR are Nullable, giving three states: True, False and Nothing,
    ''' the last meaning no value was given.
    ''' </summary>
    Private _IsSLR As Nullable(Of Boolean)
    Private _InvestTypeId As Nullable(Of Int32)
    ''' <summary>
    ''' Holds the key of a b_InvestSecurityCat row, according to the foreign-key metadata on its
    ''' property.
    ''' </summary>
    Private _InvestSecurityCatId As Nullable(Of Int32)
    Private _IsQuoted As Nullable(Of Boolean)
    Private _IsMatualFundOriented As Nullable(Of Boolean)
    Private _IsSale As Nullable(Of Boolean)
    Private _IsCapitalTier1 As Nullable(Of Boolean)
    Private _NoOfUnit As Nullable(Of Int32)
    ''' <summary>
    ''' _CreatedBy through _LastModifiedOn are plain values. Nothing in this class fills them in;
    ''' they hold only what callers or loaded rows put there.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' An Int32 code whose allowed values are not defined anywhere in this class.
    ''' </summary>
    Private _eq_Status As Nullable(Of Int32)
    Private _CustomerNo As String
    Private _CustomerName As String
    ''' <summary>
    ''' Amount fields such as _UnitValue use Decimal, which keeps base-10 fractions exact. Their
    ''' columns keep four fraction digits.
    ''' </summary>
    Private _UnitValue As Nullable(Of Decimal)
    Private _ValueDate As Nullable(Of DateTime)
    Private _DealDate As Nullable(Of DateTime)
    Private _DealRate As Nullable(Of Decimal)
    Private _FaceValue As Nullable(Of Decimal)
    Private _PrincipalAmount As Nullable(Of Decimal)
    Private _IntrestRate As Nullable(Of Decimal)
    Private _SecurityValue As Nullable(Of Decimal)
    Private _RedemptionDate As Nullable(Of DateTime)
    Private _CouponFreq As Nullable(Of Int32)
    Private _LastIpDate As Nullable(Of DateTime)
    Private _AccuredInterest As Nullable(Of Decimal)
    ''' <summary>
    ''' Decimal rather than Int32 because its column is decimal(18,0). That scale allows no
    ''' fraction, so only whole-number values round-trip unchanged.
    ''' </summary>
    Private _NoOfDays As Nullable(Of Decimal)
    Private _SattelmentAmount As Nullable(Of Decimal)
    ''' <summary>
    ''' String fields start as Nothing, so string members must be tested for Nothing before methods
    ''' such as Length or Trim are called on them.
    ''' </summary>
    Private _DescriptionType As String
    Private _TotDepcriciationAmt As Nullable(Of Decimal)
    Private _Pan As String
    Private _TanNo As String
    Private _CustSGLNo As String
    Private _DematNo As String
    Private _BrokerAmt As Nullable(Of Decimal)
    Private _Particulars As String
    Private _BrokerName As String
    ''' <summary>
    ''' The db_-prefixed fields from here down to _db_DepositFundAccountNo map to columns of the
    ''' same names. _db_PermissionDate, declared near the end, carries the same prefix.
    ''' </summary>
    Private _db_PermissionNo As Nullable(Of Int32)
    Private _db_DepositDate As Nullable(Of DateTime)
    Private _db_DepositAmt As Nullable(Of Decimal)
    Private _db_CalculationType As Nullable(Of Int32)
    Private _db_IntByMethod As Nullable(Of Int32)
    Private _db_IntReceivableMode As Nullable(Of Int32)
    Private _db_MaturityDate As Nullable(Of DateTime)
    Private _db_MaturityAmount As Nullable(Of Decimal)
    Private _db_IntReceivable As Nullable(Of Decimal)
    Private _db_IntReceivedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' A String, while _db_DepositFundAccountNo just below is Int32. The constructor takes them as
    ''' consecutive arguments of different types.
    ''' </summary>
    Private _db_DepositFundGL As String
    Private _db_DepositFundAccountNo As Nullable(Of Int32)
    ''' <summary>
    ''' _PeriodType and _Period are independent Int32 values; no code here combines them into a
    ''' duration or a date.
    ''' </summary>
    Private _PeriodType As Nullable(Of Int32)
    Private _Period As Nullable(Of Int32)
    Private _eq_BankCode As Nullable(Of Int32)
    Private _eq_BankName As String
    Private _eq_SecurityAmt As Nullable(Of Decimal)
    Private _eq_ShareAmt As Nullable(Of Decimal)
    Private _eq_InvestmentDate As Nullable(Of DateTime)
    Private _eq_InvestmentAmt As Nullable(Of Decimal)
    Private _eq_IntRate As Nullable(Of Decimal)
    Private _eq_IntCalType As Nullable(Of Int32)
    Private _eq_Frequency As Nullable(Of Int32)
    ''' <summary>
    ''' The only field whose column is numeric(10,2): ten digits in all, two after the point, so the
    ''' largest storable magnitude is 99,999,999.99.
    ''' </summary>
    Private _eq_Divident As Nullable(Of Decimal)
    Private _eq_MaturityAmt As Nullable(Of Decimal)
    ''' <summary>
    ''' Stored independently of _TotDepcriciationAmt; nothing in this class keeps the two amounts in
    ''' step.
    ''' </summary>
    Private _YrDepcriciationAmt As Nullable(Of Decimal)
    ''' <summary>
    ''' _db_PermissionDate and _IsRenewal are declared last and are likewise the last two
    ''' constructor arguments, keeping the one-to-one order used throughout.
    ''' </summary>
    Private _db_PermissionDate As Nullable(Of DateTime)
    Private _IsRenewal As Nullable(Of Boolean)

    ''' <summary>
    ''' Leaves all 71 fields at Nothing once the base constructor returns; the needed properties are
    ''' then set one by one.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Takes one argument per field, in the same order as the field declarations, and copies each
    ''' straight into its field without checks. Many neighbouring parameters share a type, such as
    ''' runs of Nullable(Of Int32), Decimal or DateTime, so two swapped arguments still compile; VB
    ''' named arguments such as investmentid:=... guard against that. Passing Nothing leaves the
    ''' matching value unset.
    ''' </summary>
    Public Sub New(ByVal investmentid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal investmenttypeid As Nullable(Of Int32), ByVal receiptno As String, ByVal noofshares As Nullable(Of Int32), ByVal isslr As Nullable(Of Boolean), ByVal investtypeid As Nullable(Of Int32), ByVal investsecuritycatid As Nullable(Of Int32), ByVal isquoted As Nullable(Of Boolean), ByVal ismatualfundoriented As Nullable(Of Boolean), ByVal issale As Nullable(Of Boolean), ByVal iscapitaltier1 As Nullable(Of Boolean), ByVal noofunit As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal eq_status As Nullable(Of Int32), ByVal customerno As String, ByVal customername As String, ByVal unitvalue As Nullable(Of Decimal), ByVal valuedate As Nullable(Of DateTime), ByVal dealdate As Nullable(Of DateTime), ByVal dealrate As Nullable(Of Decimal), ByVal facevalue As Nullable(Of Decimal), ByVal principalamount As Nullable(Of Decimal), ByVal intrestrate As Nullable(Of Decimal), ByVal securityvalue As Nullable(Of Decimal), ByVal redemptiondate As Nullable(Of DateTime), ByVal couponfreq As Nullable(Of Int32), ByVal lastipdate As Nullable(Of DateTime), ByVal accuredinterest As Nullable(Of Decimal), ByVal noofdays As Nullable(Of Decimal), ByVal sattelmentamount As Nullable(Of Decimal), ByVal descriptiontype As String, ByVal totdepcriciationamt As Nullable(Of Decimal), ByVal pan As String, ByVal tanno As String, ByVal custsglno As String, ByVal dematno As String, ByVal brokeramt As Nullable(Of Decimal), ByVal particulars As String, ByVal brokername As String, ByVal db_permissionno As Nullable(Of Int32), ByVal db_depositdate As Nullable(Of DateTime), ByVal db_depositamt As Nullable(Of Decimal), ByVal db_calculationtype As Nullable(Of Int32), ByVal db_intbymethod As Nullable(Of Int32), ByVal db_intreceivablemode As Nullable(Of Int32), ByVal db_maturitydate As Nullable(Of DateTime), ByVal db_maturityamount As Nullable(Of Decimal), ByVal db_intreceivable As Nullable(Of Decimal), ByVal db_intreceivedon As Nullable(Of DateTime), ByVal db_depositfundgl As String, ByVal db_depositfundaccountno As Nullable(Of Int32), ByVal periodtype As Nullable(Of Int32), ByVal period As Nullable(Of Int32), ByVal eq_bankcode As Nullable(Of Int32), ByVal eq_bankname As String, ByVal eq_securityamt As Nullable(Of Decimal), ByVal eq_shareamt As Nullable(Of Decimal), ByVal eq_investmentdate As Nullable(Of DateTime), ByVal eq_investmentamt As Nullable(Of Decimal), ByVal eq_intrate As Nullable(Of Decimal), ByVal eq_intcaltype As Nullable(Of Int32), ByVal eq_frequency As Nullable(Of Int32), ByVal eq_divident As Nullable(Of Decimal), ByVal eq_maturityamt As Nullable(Of Decimal), ByVal yrdepcriciationamt As Nullable(Of Decimal), ByVal db_permissiondate As Nullable(Of DateTime), ByVal isrenewal As Nullable(Of Boolean))
        ' The base constructor runs before any field below is assigned, so anything it reads
        ' through the overridable properties still sees Nothing.
        MyBase.New()
        ' Writes the field directly rather than through the InvestmentId property, so a setter
        ' override in a derived class is bypassed during construction; the same holds for every
        ' assignment below.
        _InvestmentId = investmentid
        _Accountid = accountid
        _InvestmentTypeId = investmenttypeid
        ' String is immutable in .NET, so a caller cannot later change the text stored here
        ' through its own reference.
        _ReceiptNo = receiptno
        _NoOfShares = noofshares
        _IsSLR = isslr
        _InvestTypeId = investtypeid
        _InvestSecurityCatId = investsecuritycatid
        _IsQuoted = isquoted
        _IsMatualFundOriented = ismatualfundoriented
        _IsSale = issale
        _IsCapitalTier1 = iscapitaltier1
        _NoOfUnit = noofunit
        _CreatedBy = createdby
        ' Stored exactly as passed, including any time-of-day part; nothing here strips or rounds
        ' it.
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _eq_Status = eq_status
        _CustomerNo = customerno
        _CustomerName = customername
        _UnitValue = unitvalue
        _ValueDate = valuedate
        _DealDate = dealdate
        _DealRate = dealrate
        _FaceValue = facevalue
        _PrincipalAmount = principalamount
        _IntrestRate = intrestrate
        _SecurityValue = securityvalue
        _RedemptionDate = redemptiondate
        _CouponFreq = couponfreq
        _LastIpDate = lastipdate
        _AccuredInterest = accuredinterest
        ' Accepted with any fraction, even though the matching column keeps none.
        _NoOfDays = noofdays
        _SattelmentAmount = sattelmentamount
        _DescriptionType = descriptiontype
        _TotDepcriciationAmt = totdepcriciationamt
        _Pan = pan
        _TanNo = tanno
        _CustSGLNo = custsglno
        _DematNo = dematno
        _BrokerAmt = brokeramt
        _Particulars = particulars
        _BrokerName = brokername
        _db_PermissionNo = db_permissionno
        _db_DepositDate = db_depositdate
        _db_DepositAmt = db_depositamt
        _db_CalculationType = db_calculationtype
        _db_IntByMethod = db_intbymethod
        _db_IntReceivableMode = db_intreceivablemode
        _db_MaturityDate = db_maturitydate
        _db_MaturityAmount = db_maturityamount
        _db_IntReceivable = db_intreceivable
        _db_IntReceivedOn = db_intreceivedon
        ' The one string among the db_ arguments; the Int32 db_depositfundaccountno follows it.
        _db_DepositFundGL = db_depositfundgl
        _db_DepositFundAccountNo = db_depositfundaccountno
        _PeriodType = periodtype
        _Period = period
        _eq_BankCode = eq_bankcode
        _eq_BankName = eq_bankname
        _eq_SecurityAmt = eq_securityamt
        _eq_ShareAmt = eq_shareamt
        _eq_InvestmentDate = eq_investmentdate
        _eq_InvestmentAmt = eq_investmentamt
        _eq_IntRate = eq_intrate
        _eq_IntCalType = eq_intcaltype
        _eq_Frequency = eq_frequency
        ' Accepted with any number of fraction digits; the column's two-digit scale is not applied
        ' in this class.
        _eq_Divident = eq_divident
        _eq_MaturityAmt = eq_maturityamt
        _YrDepcriciationAmt = yrdepcriciationamt
        _db_PermissionDate = db_permissiondate
        ' The last assignment. Adding a column means adding a field, a parameter at the matching
        ' position, an assignment here and a property with its attribute, or the positional order
        ' drifts.
        _IsRenewal = isrenewal
    End Sub

#End Region

#Region "Class Property Declarations"

    ''' <summary>
    ''' Declares the column as identity, auto-increment, primary key, non-null and read-only; of the
    ''' key flags only IsPrimaryKey is True. The setter below still stores any value, so honouring
    ''' the read-only flag is up to whatever reads this attribute. The property type also permits
    ''' Nothing, which an unsaved instance holds.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InvestmentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InvestmentId() As Nullable(Of Int32)
        Get
            ' Returns Nothing until a value is assigned. Test HasValue before reading .Value,
            ' which throws InvalidOperationException when empty.
            Return _InvestmentId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Changes only the in-memory value; no other field or property reacts to it.
            _InvestmentId = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable foreign key to AccountId in b_Account, so Nothing means no linked account. The
    ''' property and column are spelled Accountid with a lower-case i, while the referenced column
    ''' is AccountId, so any matching between the two names must not depend on exact case.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Accountid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Accountid() As Nullable(Of Int32)
        Get
            ' Returns the stored number only; no account row is looked up.
            Return _Accountid
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Does not check that an account with this number exists.
            _Accountid = value
        End Set
    End Property

    ''' <summary>
    ''' A plain nullable int with no foreign-key metadata, unlike InvestSecurityCatId, so nothing in
    ''' its declaration ties it to a lookup table. InvestTypeId is a separate column with a similar
    ''' name.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InvestmentTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InvestmentTypeId() As Nullable(Of Int32)
        Get
            Return _InvestmentTypeId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _InvestmentTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' nvarchar with ColumnSize 128. The setter accepts longer strings, so keeping within 128
    ''' characters is left to callers or the database. Being nvarchar, it keeps any Unicode
    ''' character.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="ReceiptNo", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="nvarchar")> _
    Public Overridable Property ReceiptNo() As String
        Get
            Return _ReceiptNo
        End Get
        Set(ByVal value As String)
            _ReceiptNo = value
        End Set
    End Property

    ''' <summary>
    ''' An int column: values from -2,147,483,648 to 2,147,483,647 fit, and the property accepts
    ''' negative counts as readily as positive ones.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NoOfShares", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NoOfShares() As Nullable(Of Int32)
        Get
            Return _NoOfShares
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _NoOfShares = value
        End Set
    End Property

    ''' <summary>
    ''' A bit column allowing NULL. True and False map to 1 and 0, and Nothing is the third state
    ''' added by the nullable type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsSLR", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsSLR() As Nullable(Of Boolean)
        Get
            Return _IsSLR
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsSLR = value
        End Set
    End Property

    ''' <summary>
    ''' A separate int column from InvestmentTypeId. The two are set independently and nothing here
    ''' keeps them consistent.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InvestTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InvestTypeId() As Nullable(Of Int32)
        Get
            Return _InvestTypeId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _InvestTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' One of the two foreign-key columns in this class, linking to InvestSecurityCatId in
    ''' b_InvestSecurityCat. Unlike Accountid, the property and the referenced column share the
    ''' exact spelling.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InvestSecurityCatId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InvestSecurityCatId", FkTableName:="b_InvestSecurityCat", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InvestSecurityCatId() As Nullable(Of Int32)
        Get
            Return _InvestSecurityCatId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' No check is made that the number matches an existing b_InvestSecurityCat row.
            _InvestSecurityCatId = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable bit like IsSLR. Code reading it as Boolean must decide how to treat Nothing; for
    ''' example, IsQuoted.GetValueOrDefault() treats Nothing as False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsQuoted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsQuoted() As Nullable(Of Boolean)
        Get
            Return _IsQuoted
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsQuoted = value
        End Set
    End Property

    ''' <summary>
    ''' The column name is spelled out in ColumnName, so the property could be renamed without
    ''' changing this string, and that string is the name the metadata reports.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsMatualFundOriented", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsMatualFundOriented() As Nullable(Of Boolean)
        Get
            Return _IsMatualFundOriented
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsMatualFundOriented = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable bit. In VB, IsSale = True yields Nothing rather than False when the value is
    ''' unset, and If IsSale Then takes the false branch in that case.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsSale", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsSale() As Nullable(Of Boolean)
        Get
            Return _IsSale
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsSale = value
        End Set
    End Property

    ''' <summary>
    ''' Same bit mapping as the other flags. The flags are independent columns, and nothing here
    ''' forbids any combination of them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsCapitalTier1", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsCapitalTier1() As Nullable(Of Boolean)
        Get
            Return _IsCapitalTier1
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsCapitalTier1 = value
        End Set
    End Property

    ''' <summary>
    ''' An int column like NoOfShares. Int32 arithmetic on .Value can overflow: 3,000,000 * 1000
    ''' exceeds 2,147,483,647 and throws OverflowException under VB's default integer checking.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NoOfUnit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NoOfUnit() As Nullable(Of Int32)
        Get
            Return _NoOfUnit
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _NoOfUnit = value
        End Set
    End Property

    ''' <summary>
    ''' An int with no foreign-key metadata, so the declaration does not say which table the stored
    ''' number refers to.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' SQL datetime stores times rounded to .000, .003 or .007 seconds, so 12:00:00.001 comes back
    ''' as 12:00:00.000, and equality checks after a round trip can fail. DateTime.MinValue lies
    ''' below datetime's range, so leave an unknown date as Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The same int shape as CreatedBy. The two are independent, and nothing here copies one into
    ''' the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' datetime like CreatedOn. Nothing here requires it to fall after CreatedOn; any such rule
    ''' lives with the code that sets them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' A plain int with no foreign key. HasDefaultValue is False here as on every column in this
    ''' class, so the metadata declares no default for a Nothing to fall back on.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="eq_Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property eq_Status() As Nullable(Of Int32)
        Get
            Return _eq_Status
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _eq_Status = value
        End Set
    End Property

    ''' <summary>
    ''' varchar of 100. A customer number is text here, so leading zeros such as 00123 are kept
    ''' exactly as set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="CustomerNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CustomerNo() As String
        Get
            Return _CustomerNo
        End Get
        Set(ByVal value As String)
            _CustomerNo = value
        End Set
    End Property

    ''' <summary>
    ''' varchar of 100, the same limit as CustomerNo. varchar stores characters through the column's
    ''' code page, so text outside it may not come back unchanged, unlike ReceiptNo's nvarchar.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="CustomerName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CustomerName() As String
        Get
            Return _CustomerName
        End Get
        Set(ByVal value As String)
            _CustomerName = value
        End Set
    End Property

    ''' <summary>
    ''' A money column mapped to Decimal. A Decimal such as 10.123456 keeps only four fraction
    ''' digits once stored, and money's range ends near 922 trillion, far below Decimal's.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="UnitValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property UnitValue() As Nullable(Of Decimal)
        Get
            Return _UnitValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _UnitValue = value
        End Set
    End Property

    ''' <summary>
    ''' datetime. ValueDate and DealDate are separate columns, and nothing here requires one to
    ''' precede the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ValueDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ValueDate() As Nullable(Of DateTime)
        Get
            Return _ValueDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ValueDate = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps any time-of-day part it is given. Storing .Date instead keeps comparisons by calendar
    ''' day from being thrown off by hours.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DealDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property DealDate() As Nullable(Of DateTime)
        Get
            Return _DealDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _DealDate = value
        End Set
    End Property

    ''' <summary>
    ''' A rate held in a money column, so it shares money's four fraction digits: 7.12345 is stored
    ''' with only four of its five.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="DealRate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property DealRate() As Nullable(Of Decimal)
        Get
            Return _DealRate
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _DealRate = value
        End Set
    End Property

    ''' <summary>
    ''' money and Decimal like UnitValue. FaceValue, PrincipalAmount and SecurityValue are stored
    ''' independently, and none is derived from another in this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="FaceValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property FaceValue() As Nullable(Of Decimal)
        Get
            Return _FaceValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _FaceValue = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal sums of amounts are exact: 0.1 + 0.2 gives exactly 0.3, unlike Double.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="PrincipalAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property PrincipalAmount() As Nullable(Of Decimal)
        Get
            Return _PrincipalAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _PrincipalAmount = value
        End Set
    End Property

    ''' <summary>
    ''' A money-typed rate. The class does not say whether it holds a percentage like 7.5 or a
    ''' fraction like 0.075, and does no interest calculation with it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="IntrestRate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property IntrestRate() As Nullable(Of Decimal)
        Get
            Return _IntrestRate
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _IntrestRate = value
        End Set
    End Property

    ''' <summary>
    ''' With AllowDbNull True, Nothing and 0 are different states: Nothing means no value was given,
    ''' while 0 is a stored zero amount.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SecurityValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SecurityValue() As Nullable(Of Decimal)
        Get
            Return _SecurityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SecurityValue = value
        End Set
    End Property

    ''' <summary>
    ''' An unset date stays Nothing and .Value then throws. Date arithmetic such as
    ''' RedemptionDate.Value - DealDate.Value therefore needs both HasValue checks first.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="RedemptionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property RedemptionDate() As Nullable(Of DateTime)
        Get
            Return _RedemptionDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _RedemptionDate = value
        End Set
    End Property

    ''' <summary>
    ''' An int column. The class attaches no unit or allowed set to it, and accepts 0 or negative
    ''' values as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CouponFreq", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CouponFreq() As Nullable(Of Int32)
        Get
            Return _CouponFreq
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CouponFreq = value
        End Set
    End Property

    ''' <summary>
    ''' datetime. Like the other dates, no code here ties it to CouponFreq or RedemptionDate.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastIpDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastIpDate() As Nullable(Of DateTime)
        Get
            Return _LastIpDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastIpDate = value
        End Set
    End Property

    ''' <summary>
    ''' A stored amount, not a computed one. No code here derives it from IntrestRate, NoOfDays or
    ''' the dates, so it changes only when set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="AccuredInterest", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property AccuredInterest() As Nullable(Of Decimal)
        Get
            Return _AccuredInterest
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _AccuredInterest = value
        End Set
    End Property

    ''' <summary>
    ''' decimal(18,0): up to 18 digits and no fraction, so 30.5 cannot be kept as such. Its provider
    ''' type is SqlDecimal, not the SqlMoney used by the amount columns.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="NoOfDays", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
    Public Overridable Property NoOfDays() As Nullable(Of Decimal)
        Get
            Return _NoOfDays
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' Keeps the full Decimal in memory; the scale-0 limit belongs only to the column.
            _NoOfDays = value
        End Set
    End Property

    ''' <summary>
    ''' money. Like AccuredInterest, it is a stored figure that nothing here recomputes.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SattelmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SattelmentAmount() As Nullable(Of Decimal)
        Get
            Return _SattelmentAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SattelmentAmount = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(150) text. No list of allowed values is declared, so any string within the column
    ''' limit fits the metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="DescriptionType", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property DescriptionType() As String
        Get
            Return _DescriptionType
        End Get
        Set(ByVal value As String)
            _DescriptionType = value
        End Set
    End Property

    ''' <summary>
    ''' money. The class adds nothing up, so this total and YrDepcriciationAmt can disagree without
    ''' any error.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TotDepcriciationAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property TotDepcriciationAmt() As Nullable(Of Decimal)
        Get
            Return _TotDepcriciationAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _TotDepcriciationAmt = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(50), stored as free text with no format check here, so case and spacing are kept
    ''' exactly as set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Pan", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Pan() As String
        Get
            Return _Pan
        End Get
        Set(ByVal value As String)
            _Pan = value
        End Set
    End Property

    ''' <summary>
    ''' The same shape as Pan: varchar(50), nullable and unchecked.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="TanNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property TanNo() As String
        Get
            Return _TanNo
        End Get
        Set(ByVal value As String)
            _TanNo = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(50) text, so leading zeros and separators are preserved as set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="CustSGLNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CustSGLNo() As String
        Get
            Return _CustSGLNo
        End Get
        Set(ByVal value As String)
            _CustSGLNo = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(100), twice the length allowed for CustSGLNo.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="DematNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property DematNo() As String
        Get
            Return _DematNo
        End Get
        Set(ByVal value As String)
            _DematNo = value
        End Set
    End Property

    ''' <summary>
    ''' money. In VB, adding an unset nullable yields Nothing, so 5D + BrokerAmt is Nothing when
    ''' BrokerAmt has no value; sums over records need GetValueOrDefault() or an explicit skip.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="BrokerAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property BrokerAmt() As Nullable(Of Decimal)
        Get
            Return _BrokerAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _BrokerAmt = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(150), the same limit as DescriptionType.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Particulars", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Particulars() As String
        Get
            Return _Particulars
        End Get
        Set(ByVal value As String)
            _Particulars = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(200), the longest text column in this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="BrokerName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property BrokerName() As String
        Get
            Return _BrokerName
        End Get
        Set(ByVal value As String)
            _BrokerName = value
        End Set
    End Property

    ''' <summary>
    ''' An int, so only digits can be held: 007 comes back as 7, unlike the text number columns such
    ''' as CustSGLNo.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="db_PermissionNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property db_PermissionNo() As Nullable(Of Int32)
        Get
            Return _db_PermissionNo
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _db_PermissionNo = value
        End Set
    End Property

    ''' <summary>
    ''' datetime. No code ties it to db_MaturityDate or db_PermissionDate.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="db_DepositDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property db_DepositDate() As Nullable(Of DateTime)
        Get
            Return _db_DepositDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _db_DepositDate = value
        End Set
    End Property

    ''' <summary>
    ''' money, stored independently of db_MaturityAmount; nothing computes one from the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="db_DepositAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property db_DepositAmt() As Nullable(Of Decimal)
        Get
            Return _db_DepositAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _db_DepositAmt = value
        End Set
    End Property

    ''' <summary>
    ''' An int code with no value list or foreign key declared, so its meaning is set by the code
    ''' that reads it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="db_CalculationType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property db_CalculationType() As Nullable(Of Int32)
        Get
            Return _db_CalculationType
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _db_CalculationType = value
        End Set
    End Property

    ''' <summary>
    ''' Another int code column alongside db_CalculationType and db_IntReceivableMode; all three
    ''' accept any Int32 or Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="db_IntByMethod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property db_IntByMethod() As Nullable(Of Int32)
        Get
            Return _db_IntByMethod
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _db_IntByMethod = value
        End Set
    End Property

    ''' <summary>
    ''' An int code column; zero, negative and Nothing all pass through unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="db_IntReceivableMode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property db_IntReceivableMode() As Nullable(Of Int32)
        Get
            Return _db_IntReceivableMode
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _db_IntReceivableMode = value
        End Set
    End Property

    ''' <summary>
    ''' datetime. The class does not derive it from db_DepositDate plus PeriodType and Period, so
    ''' the three can disagree unless the setting code keeps them in step.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="db_MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property db_MaturityDate() As Nullable(Of DateTime)
        Get
            Return _db_MaturityDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _db_MaturityDate = value
        End Set
    End Property

    ''' <summary>
    ''' money. It is a stored figure, not the result of any calculation in this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="db_MaturityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property db_MaturityAmount() As Nullable(Of Decimal)
        Get
            Return _db_MaturityAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _db_MaturityAmount = value
        End Set
    End Property

    ''' <summary>
    ''' money. Its companion date, db_IntReceivedOn, is a separate column, and either can be set
    ''' without the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="db_IntReceivable", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property db_IntReceivable() As Nullable(Of Decimal)
        Get
            Return _db_IntReceivable
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _db_IntReceivable = value
        End Set
    End Property

    ''' <summary>
    ''' datetime; Nothing here can sit beside a non-empty db_IntReceivable.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="db_IntReceivedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property db_IntReceivedOn() As Nullable(Of DateTime)
        Get
            Return _db_IntReceivedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _db_IntReceivedOn = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(50) text, while db_DepositFundAccountNo below is an int, so callers filling both
    ''' supply a string for one and a number for the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="db_DepositFundGL", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property db_DepositFundGL() As String
        Get
            Return _db_DepositFundGL
        End Get
        Set(ByVal value As String)
            _db_DepositFundGL = value
        End Set
    End Property

    ''' <summary>
    ''' An int with no foreign-key metadata, unlike Accountid, which is declared against b_Account.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="db_DepositFundAccountNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property db_DepositFundAccountNo() As Nullable(Of Int32)
        Get
            Return _db_DepositFundAccountNo
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _db_DepositFundAccountNo = value
        End Set
    End Property

    ''' <summary>
    ''' An int code. It is related to Period by name only; no conversion between them exists in this
    ''' class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PeriodType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PeriodType() As Nullable(Of Int32)
        Get
            Return _PeriodType
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _PeriodType = value
        End Set
    End Property

    ''' <summary>
    ''' An int count. Nothing, 0 and negative values all pass through the setter unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Period", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Period() As Nullable(Of Int32)
        Get
            Return _Period
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _Period = value
        End Set
    End Property

    ''' <summary>
    ''' An int, while eq_BankName beside it is text. Both are stored as given, and the class does
    ''' not look one up from the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="eq_BankCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property eq_BankCode() As Nullable(Of Int32)
        Get
            Return _eq_BankCode
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _eq_BankCode = value
        End Set
    End Property

    ''' <summary>
    ''' varchar(150), the same limit as DescriptionType and Particulars.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="eq_BankName", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property eq_BankName() As String
        Get
            Return _eq_BankName
        End Get
        Set(ByVal value As String)
            _eq_BankName = value
        End Set
    End Property

    ''' <summary>
    ''' money. It is stored independently of eq_ShareAmt and eq_InvestmentAmt, with no sum kept
    ''' between them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="eq_SecurityAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property eq_SecurityAmt() As Nullable(Of Decimal)
        Get
            Return _eq_SecurityAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _eq_SecurityAmt = value
        End Set
    End Property

    ''' <summary>
    ''' money, keeping four fraction digits once stored.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="eq_ShareAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property eq_ShareAmt() As Nullable(Of Decimal)
        Get
            Return _eq_ShareAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _eq_ShareAmt = value
        End Set
    End Property

    ''' <summary>
    ''' datetime, separate from DealDate and db_DepositDate; each group's dates are independent
    ''' columns.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="eq_InvestmentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property eq_InvestmentDate() As Nullable(Of DateTime)
        Get
            Return _eq_InvestmentDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _eq_InvestmentDate = value
        End Set
    End Property

    ''' <summary>
    ''' money. No code here derives it from eq_SecurityAmt or eq_ShareAmt.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="eq_InvestmentAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property eq_InvestmentAmt() As Nullable(Of Decimal)
        Get
            Return _eq_InvestmentAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _eq_InvestmentAmt = value
        End Set
    End Property

    ''' <summary>
    ''' A money-typed rate like IntrestRate. The two are distinct columns, and nothing here copies
    ''' between them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="eq_IntRate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property eq_IntRate() As Nullable(Of Decimal)
        Get
            Return _eq_IntRate
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _eq_IntRate = value
        End Set
    End Property

    ''' <summary>
    ''' An int code column with no declared value list.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="eq_IntCalType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property eq_IntCalType() As Nullable(Of Int32)
        Get
            Return _eq_IntCalType
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _eq_IntCalType = value
        End Set
    End Property

    ''' <summary>
    ''' An int column separate from CouponFreq; each is set on its own.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="eq_Frequency", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property eq_Frequency() As Nullable(Of Int32)
        Get
            Return _eq_Frequency
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _eq_Frequency = value
        End Set
    End Property

    ''' <summary>
    ''' numeric(10,2) through SqlDecimal. 123.456 keeps only two fraction digits once stored, and
    ''' any magnitude of 100,000,000 or more exceeds the column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="eq_Divident", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property eq_Divident() As Nullable(Of Decimal)
        Get
            ' Returns whatever Decimal was stored in memory, which may carry more than the
            ' column's two fraction digits.
            Return _eq_Divident
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _eq_Divident = value
        End Set
    End Property

    ''' <summary>
    ''' money. It is distinct from db_MaturityAmount, so a record may carry either, both or neither.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="eq_MaturityAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property eq_MaturityAmt() As Nullable(Of Decimal)
        Get
            Return _eq_MaturityAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _eq_MaturityAmt = value
        End Set
    End Property

    ''' <summary>
    ''' money. Nothing here keeps it no larger than TotDepcriciationAmt.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="YrDepcriciationAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property YrDepcriciationAmt() As Nullable(Of Decimal)
        Get
            Return _YrDepcriciationAmt
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _YrDepcriciationAmt = value
        End Set
    End Property

    ''' <summary>
    ''' datetime. Declared after the eq_ columns but otherwise the same shape as db_DepositDate.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="db_PermissionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property db_PermissionDate() As Nullable(Of DateTime)
        Get
            Return _db_PermissionDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _db_PermissionDate = value
        End Set
    End Property

    ''' <summary>
    ''' The last column, a nullable bit like the other flags. Property order follows field order,
    ''' but the metadata gives every column ordinal 0, so no order is carried by ColumnOrdinal;
    ''' ColumnName is what tells the columns apart.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsRenewal", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsRenewal() As Nullable(Of Boolean)
        Get
            ' Returns the flag as stored; Nothing is passed back unchanged rather than turned into
            ' False.
            Return _IsRenewal
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsRenewal = value
        End Set
    End Property

#End Region

End Class
End Namespace
