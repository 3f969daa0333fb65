' Holds the values of one bill-collection record as a plain data object: 31 private fields, two
' constructors and 31 Overridable properties that return and store those fields unchanged. Each
' property carries an AdDbColumnInfo attribute with its column name, database type, size,
' nullability and key or foreign-key link, so that metadata sits beside the property it describes.
' Values come in through the all-fields constructor or the setters and go out through the getters.
' No member validates, converts or cross-checks anything, so the limits written in the attributes
' are recorded here but never enforced by this class.
Namespace Model
''' <summary>
''' Has no base type and does not override Equals or GetHashCode, so two instances holding identical
''' values still compare unequal by the default reference equality. Every property is Overridable,
''' which lets a subclass change how a value is read or stored.
''' </summary>
Public Class x_BillCollection
#Region " Class Member Declarations "
    ''' <summary>
    ''' In one VB declaration each name takes the type of the next As clause to its right.
    ''' _ReturnCode therefore becomes Nullable(Of Int32) with _CreatedBy and _LastModifiedBy, and
    ''' _InstrumentNo a String with the four names after it. Moving a name across an As clause
    ''' silently changes its type. Until assigned, every Nullable field has no value and every
    ''' String field is Nothing.
    ''' </summary>
    Private _BillCollectionId, _DemandDraftId, _BillNo, _InstrumentTypeId, _AccountId As Nullable(Of Int32), _InstrumentDate, _SentOn, _DateOfReceipt, _RealisationDate, _ReturnDate As Nullable(Of DateTime), _Amount, _RealisedAmount, _Postage, _OurCommission, _ServiceCharges, _OtherCharges As Nullable(Of Decimal), _IsRealised, _IsReturned, _PassFlag, _IBCOBCFlag As Nullable(Of Boolean), _ReturnCode, _CreatedBy, _LastModifiedBy As Nullable(Of Int32), _CreatedOn, _LastModifiedOn As Nullable(Of DateTime), _InstrumentNo, _DrawnBank, _CollectingBank, _Place, _Remarks As String, _DebitAccountId As Nullable(Of Integer)
#End Region
#Region " Class Constructors "
    ''' <summary>
    ''' Leaves all 31 fields unset: Nullable fields report HasValue = False and strings are Nothing.
    ''' An instance can be built empty this way and filled later one setter at a time.
    ''' </summary>
    Public Sub New()
    End Sub 'New
    ''' <summary>
    ''' Takes one argument per field, in the same order as the properties below. Long runs of
    ''' adjacent parameters share a type: six Decimals from amount to othercharges, and senton,
    ''' drawnbank, collectingbank, place alternating with strings. Passing two of them in the wrong
    ''' order still compiles and simply stores each value under the wrong field.
    ''' </summary>
    Public Sub New(ByVal billcollectionid As Nullable(Of Int32), ByVal demanddraftid As Nullable(Of Int32), ByVal billno As Nullable(Of Int32), ByVal dateofreceipt As Nullable(Of DateTime), ByVal instrumenttypeid As Nullable(Of Int32), ByVal instrumentdate As Nullable(Of DateTime), ByVal instrumentno As String, ByVal accountid As Nullable(Of Int32), ByVal senton As Nullable(Of DateTime), ByVal drawnbank As String, ByVal collectingbank As String, ByVal place As String, ByVal amount As Nullable(Of Decimal), ByVal realisedamount As Nullable(Of Decimal), ByVal postage As Nullable(Of Decimal), ByVal ourcommission As Nullable(Of Decimal), ByVal servicecharges As Nullable(Of Decimal), ByVal othercharges As Nullable(Of Decimal), ByVal isrealised As Nullable(Of Boolean), ByVal realisationdate As Nullable(Of DateTime), ByVal isreturned As Nullable(Of Boolean), ByVal returndate As Nullable(Of DateTime), ByVal returncode As Nullable(Of Int32), ByVal passflag As Nullable(Of Boolean), ByVal ibcobcflag As Nullable(Of Boolean), ByVal debitaccountid As Nullable(Of Integer), ByVal remarks As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        ' Each argument goes straight into its backing field, not through the property. An
        ' override of a setter in a subclass therefore does not run during construction, and a
        ' Nothing argument leaves that field without a value.
        _BillCollectionId = billcollectionid
        _DemandDraftId = demanddraftid
        _BillNo = billno
        ' The parameter order differs from the field declaration order on the line above:
        ' dateofreceipt comes fourth here, while _DateOfReceipt is declared third among the
        ' DateTime fields. Match each assignment to its parameter by name, not by position.
        _DateOfReceipt = dateofreceipt
        _InstrumentTypeId = instrumenttypeid
        _InstrumentDate = instrumentdate
        ' The string is kept as the same reference the caller passed. Nothing and an empty string
        ' stay distinct, and no length check against the attribute's ColumnSize of 50 takes place.
        _InstrumentNo = instrumentno
        _AccountId = accountid
        _SentOn = senton
        _DrawnBank = drawnbank
        _CollectingBank = collectingbank
        _Place = place
        ' The six Decimal assignments from here down are stored exactly as given. They are not
        ' rounded to the four decimal places of the money type the attributes name, so 1.23456 is
        ' held here with all five places.
        _Amount = amount
        _RealisedAmount = realisedamount
        _Postage = postage
        _OurCommission = ourcommission
        _ServiceCharges = servicecharges
        _OtherCharges = othercharges
        _IsRealised = isrealised
        _RealisationDate = realisationdate
        _IsReturned = isreturned
        _ReturnDate = returndate
        _ReturnCode = returncode
        _PassFlag = passflag
        _IBCOBCFlag = ibcobcflag
        ' debitaccountid is declared Nullable(Of Integer), while the other ids use Nullable(Of
        ' Int32). Integer is VB's keyword for Int32, so this is the same type and the assignment
        ' needs no conversion.
        _DebitAccountId = debitaccountid
        _Remarks = remarks
        ' The four audit values are copied like every other argument. Nothing here fills them from
        ' the clock or a current user, so they hold whatever the caller supplies, including no
        ' value.
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub 'New
#End Region
#Region " Class Property Declarations "
    ''' <summary>
    ''' The attribute marks this column as the primary key, identity, auto-increment and read-only,
    ''' with AllowDbNull False. The property still has a public setter with no check, so any value,
    ''' or none, can be stored. On a new object built with the empty constructor it reports HasValue
    ''' = False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BillCollectionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BillCollectionId() As Nullable(Of Int32)
        Get
            ' Returns the stored Nullable as it is. Callers must test HasValue before reading
            ' Value, because Value throws InvalidOperationException when nothing was set.
            Return _BillCollectionId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _BillCollectionId = value
        End Set
    End Property
    ''' <summary>
    ''' Marked as a foreign key to column DemandDraftId of table x_DemandDraft, with AllowDbNull
    ''' True. No value here means no linked row, and the class never checks that a given id exists
    ''' in that table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DemandDraftId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DemandDraftId", FkTableName:="x_DemandDraft", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DemandDraftId() As Nullable(Of Int32)
        Get
            Return _DemandDraftId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _DemandDraftId = value
        End Set
    End Property
    ''' <summary>
    ''' AllowDbNull False and not unique according to the attribute. Two instances may carry the
    ''' same BillNo, and an unset BillNo is still accepted by the setter.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BillNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BillNo() As Nullable(Of Int32)
        Get
            Return _BillNo
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _BillNo = value
        End Set
    End Property
    ''' <summary>
    ''' Column type datetime with AllowDbNull False. The setter takes any DateTime, including dates
    ''' before the earliest date the SQL datetime type can hold, such as DateTime.MinValue; no range
    ''' check happens in this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DateOfReceipt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property DateOfReceipt() As Nullable(Of DateTime)
        Get
            Return _DateOfReceipt
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _DateOfReceipt = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to column CodeId of table b_Code rather than to a table of its own name. The
    ''' stored integer is used only as that link; the class never reads or checks the matching row.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="InstrumentTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InstrumentTypeId() As Nullable(Of Int32)
        Get
            Return _InstrumentTypeId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _InstrumentTypeId = value
        End Set
    End Property
    ''' <summary>
    ''' Same datetime metadata as DateOfReceipt. Nothing here compares it with DateOfReceipt, SentOn
    ''' or RealisationDate, so any order among those dates is accepted.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="InstrumentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property InstrumentDate() As Nullable(Of DateTime)
        Get
            Return _InstrumentDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _InstrumentDate = value
        End Set
    End Property
    ''' <summary>
    ''' varchar of size 50 with AllowDbNull False. The setter accepts Nothing, an empty string, or a
    ''' 60-character string alike; the 50 is recorded in the attribute but never applied here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="InstrumentNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property InstrumentNo() As String
        Get
            Return _InstrumentNo
        End Get
        Set(ByVal value As String)
            _InstrumentNo = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to column AccountId of table b_Account, with AllowDbNull True. DebitAccountId
    ''' further down points at the same table and column, so one record can reference two accounts,
    ''' or the same account twice.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same datetime metadata and the same lack of checks as the other dates. An unset
    ''' value reads back with HasValue = False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="SentOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property SentOn() As Nullable(Of DateTime)
        Get
            Return _SentOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _SentOn = value
        End Set
    End Property
    ''' <summary>
    ''' varchar of size 100 with AllowDbNull False. Like every string property, it stores the
    ''' reference unchanged and does no trimming, length check or null check.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="DrawnBank", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property DrawnBank() As String
        Get
            Return _DrawnBank
        End Get
        Set(ByVal value As String)
            _DrawnBank = value
        End Set
    End Property
    ''' <summary>
    ''' Shares the shape of DrawnBank: varchar 100, AllowDbNull False. Nothing ties the two values
    ''' together, and they may be equal.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CollectingBank", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CollectingBank() As String
        Get
            Return _CollectingBank
        End Get
        Set(ByVal value As String)
            _CollectingBank = value
        End Set
    End Property
    ''' <summary>
    ''' varchar of size 50 with AllowDbNull False. It follows the same no-check rule as the other
    ''' strings.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Place", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Place() As String
        Get
            Return _Place
        End Get
        Set(ByVal value As String)
            _Place = value
        End Set
    End Property
    ''' <summary>
    ''' The money column type has a fixed scale of four decimal places and an 8-byte size. Decimal
    ''' can hold more places and a larger range than that, and the setter does not limit either.
    ''' This is the only money column with AllowDbNull False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _Amount = value
        End Set
    End Property
    ''' <summary>
    ''' money with AllowDbNull True. The class keeps no relation between this value and Amount, so a
    ''' realised amount larger than, smaller than, or absent beside Amount is all stored as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="RealisedAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property RealisedAmount() As Nullable(Of Decimal)
        Get
            Return _RealisedAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _RealisedAmount = value
        End Set
    End Property
    ''' <summary>
    ''' This and the three charge properties after it are nullable money columns with identical
    ''' metadata. No total or net figure is derived from them anywhere in the class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Postage", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Postage() As Nullable(Of Decimal)
        Get
            Return _Postage
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _Postage = value
        End Set
    End Property
    ''' <summary>
    ''' Same metadata as Postage: money, AllowDbNull True. It is stored and returned unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="OurCommission", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property OurCommission() As Nullable(Of Decimal)
        Get
            Return _OurCommission
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _OurCommission = value
        End Set
    End Property
    ''' <summary>
    ''' Same metadata as Postage. Having no value is distinct from a value of zero; a caller adding
    ''' charges must decide how to treat the unset case.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ServiceCharges", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ServiceCharges() As Nullable(Of Decimal)
        Get
            Return _ServiceCharges
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _ServiceCharges = value
        End Set
    End Property
    ''' <summary>
    ''' The last of the four charge properties, with the same nullable money metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="OtherCharges", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property OtherCharges() As Nullable(Of Decimal)
        Get
            Return _OtherCharges
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _OtherCharges = value
        End Set
    End Property
    ''' <summary>
    ''' A bit column with AllowDbNull False, held as Nullable(Of Boolean) so it has three states:
    ''' True, False, or unset. A new empty instance is in the unset state, not False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsRealised", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsRealised() As Nullable(Of Boolean)
        Get
            Return _IsRealised
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsRealised = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable datetime. Nothing in the class requires it to be set when IsRealised is True, or
    ''' cleared when IsRealised is False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="RealisationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property RealisationDate() As Nullable(Of DateTime)
        Get
            Return _RealisationDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _RealisationDate = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable bit, so unset is allowed here, unlike IsRealised. The two flags are independent
    ''' fields, and both may be True at once.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsReturned", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsReturned() As Nullable(Of Boolean)
        Get
            Return _IsReturned
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsReturned = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable datetime, paired in name only with IsReturned. No code keeps the two consistent.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ReturnDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ReturnDate() As Nullable(Of DateTime)
        Get
            Return _ReturnDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ReturnDate = value
        End Set
    End Property
    ''' <summary>
    ''' A plain nullable int with no foreign key in its attribute. The stored number is not looked
    ''' up or checked against any list of codes.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReturnCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ReturnCode() As Nullable(Of Int32)
        Get
            Return _ReturnCode
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ReturnCode = value
        End Set
    End Property
    ''' <summary>
    ''' Bit with AllowDbNull False. Like IsRealised it can still be left unset on the object, since
    ''' the property type is Nullable(Of Boolean).
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property PassFlag() As Nullable(Of Boolean)
        Get
            Return _PassFlag
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _PassFlag = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable bit. The setter stores True, False or no value exactly as passed.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IBCOBCFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IBCOBCFlag() As Nullable(Of Boolean)
        Get
            Return _IBCOBCFlag
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IBCOBCFlag = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to column AccountId of table b_Account, the same target as AccountId above. It
    ''' is declared with Integer, the VB alias of Int32, so its type matches the other ids.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DebitAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property DebitAccountId() As Nullable(Of Integer)
        Get
            Return _DebitAccountId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _DebitAccountId = value
        End Set
    End Property
    ''' <summary>
    ''' varchar of size 100 and the only free-text column with AllowDbNull True. Nothing and an
    ''' empty string are kept distinct.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable int with no foreign key listed. The class never fills it itself; it holds only what
    ''' the constructor or a caller assigns.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable datetime. It is not set automatically when the object is created; the empty
    ''' constructor leaves it unset.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Same metadata as CreatedBy. Neither value is updated when another property changes, so it
    ''' keeps its value until a caller assigns a new one.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' The last column. No setter in the class updates it when other fields change, so it reflects
    ''' only what a caller last assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            ' Returns the stored value unchanged, possibly with HasValue = False, like every
            ' getter in this class.
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
#End Region
End Class
End Namespace
