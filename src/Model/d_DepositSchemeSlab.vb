' Holds one slab row of a deposit scheme as an in-memory record: an amount band, a period band
' with its unit, a validity date window, audit stamps and several interest rates. Every value sits
' in a nullable field, so an absent value is Nothing rather than zero. Data goes in field by field
' through the parameterless constructor and the setters, or all at once through the
' eighteen-argument constructor. It comes out only through the getters. No member computes,
' validates or links values; each property reads and writes only its own backing field.
Namespace Model
Public Class d_DepositSchemeSlab

    ''' <summary>
    ''' Because every backing field is Nullable, HasValue tells an unset value apart from a stored
    ''' zero.
    ''' </summary>
    Private _DepositSchemeSlabDetailId As Integer?
    Private _DepositSchemeId As Integer?
    ''' <summary>
    ''' FromAmount and ToAmount bound an amount band. Nothing here checks that FromAmount is at most
    ''' ToAmount, or whether the bounds are inclusive, so that rule rests with the code that reads
    ''' them.
    ''' </summary>
    Private _FromAmount As Decimal?
    Private _ToAmount As Decimal?
    Private _FromPeriod As Integer?
    ''' <summary>
    ''' Period bounds are bare integers whose unit is held separately in _PeriodUnit. FromPeriod 12
    ''' with ToPeriod 24 can mean different spans depending on that unit value, which this class
    ''' never interprets.
    ''' </summary>
    Private _ToPeriod As Integer?
    Private _PeriodUnit As Integer?
    Private _PrematureInterestRate As Decimal?
    ''' <summary>
    ''' Either end of the validity window may be Nothing, and no ordering between the two dates is
    ''' enforced.
    ''' </summary>
    Private _ApplicableFromDate As DateTime?
    Private _ApplicableToDate As DateTime?
    ''' <summary>
    ''' Audit stamps are stored exactly as given; the class never fills CreatedOn or LastModifiedOn
    ''' itself.
    ''' </summary>
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Each rate is an independent nullable decimal and none is derived from another, so a value in
    ''' InterestRate says nothing about the other rates.
    ''' </summary>
    Private _InterestRate As Decimal?
    Private _StaffInterestRate As Decimal?
    Private _SeniorCitizenInterestRate As Decimal?
    Private _ExtraRateForSociety As Decimal?

    ''' <summary>
    ''' Leaves every field as Nothing, so callers set only the properties they need.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and many share a type. Swapping fromamount and toamount, or
    ''' interestrate and staffinterestrate, still compiles and quietly stores the values in the
    ''' wrong fields.
    ''' </summary>
    Public Sub New(ByVal depositschemeslabdetailid As Integer?, ByVal depositschemeid As Integer?, ByVal fromamount As Decimal?, ByVal toamount As Decimal?, ByVal fromperiod As Integer?, ByVal toperiod As Integer?, ByVal periodunit As Integer?, ByVal prematureinterestrate As Decimal?, ByVal applicablefromdate As DateTime?, ByVal applicabletodate As DateTime?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?, ByVal interestrate As Decimal?, ByVal staffinterestrate As Decimal?, ByVal seniorcitizeninterestrate As Decimal?, ByVal extrarateforsociety As Decimal?)
        ' Each argument is copied straight into its field with no checks, so passing Nothing
        ' leaves that field empty.
        Me._DepositSchemeSlabDetailId = depositschemeslabdetailid
        Me._DepositSchemeId = depositschemeid
        Me._FromAmount = fromamount
        Me._ToAmount = toamount
        Me._FromPeriod = fromperiod
        Me._ToPeriod = toperiod
        Me._PeriodUnit = periodunit
        Me._PrematureInterestRate = prematureinterestrate
        Me._ApplicableFromDate = applicablefromdate
        Me._ApplicableToDate = applicabletodate
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._InterestRate = interestrate
        Me._StaffInterestRate = staffinterestrate
        Me._SeniorCitizenInterestRate = seniorcitizeninterestrate
        Me._ExtraRateForSociety = extrarateforsociety
    End Sub

    ''' <summary>
    ''' Properties are Overridable, so a subclass may replace a getter or setter. An override that
    ''' skips MyBase bypasses the private backing field, which the full constructor still writes
    ''' directly.
    ''' </summary>
    Public Overridable Property DepositSchemeSlabDetailId() As Integer?
        Get
            Return _DepositSchemeSlabDetailId
        End Get
        Set(ByVal Value As Integer?)
            _DepositSchemeSlabDetailId = Value
        End Set
    End Property
    Public Overridable Property DepositSchemeId() As Integer?
        Get
            Return _DepositSchemeId
        End Get
        Set(ByVal Value As Integer?)
            _DepositSchemeId = Value
        End Set
    End Property
    Public Overridable Property FromAmount() As Decimal?
        Get
            Return _FromAmount
        End Get
        Set(ByVal Value As Decimal?)
            _FromAmount = Value
        End Set
    End Property
    Public Overridable Property ToAmount() As Decimal?
        Get
            Return _ToAmount
        End Get
        Set(ByVal Value As Decimal?)
            _ToAmount = Value
        End Set
    End Property
    Public Overridable Property FromPeriod() As Integer?
        Get
            Return _FromPeriod
        End Get
        Set(ByVal Value As Integer?)
            _FromPeriod = Value
        End Set
    End Property
    Public Overridable Property ToPeriod() As Integer?
        Get
            Return _ToPeriod
        End Get
        Set(ByVal Value As Integer?)
            _ToPeriod = Value
        End Set
    End Property
    Public Overridable Property PeriodUnit() As Integer?
        Get
            Return _PeriodUnit
        End Get
        Set(ByVal Value As Integer?)
            _PeriodUnit = Value
        End Set
    End Property
    ''' <summary>
    ''' PrematureInterestRate is stored beside InterestRate with no link between the two in this
    ''' class.
    ''' </summary>
    Public Overridable Property PrematureInterestRate() As Decimal?
        Get
            Return _PrematureInterestRate
        End Get
        Set(ByVal Value As Decimal?)
            _PrematureInterestRate = Value
        End Set
    End Property
    Public Overridable Property ApplicableFromDate() As DateTime?
        Get
            Return _ApplicableFromDate
        End Get
        Set(ByVal Value As DateTime?)
            _ApplicableFromDate = Value
        End Set
    End Property
    Public Overridable Property ApplicableToDate() As DateTime?
        Get
            Return _ApplicableToDate
        End Get
        Set(ByVal Value As DateTime?)
            _ApplicableToDate = Value
        End Set
    End Property
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Integer?)
            _CreatedBy = Value
        End Set
    End Property
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Integer?)
            _LastModifiedBy = Value
        End Set
    End Property
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property
    Public Overridable Property InterestRate() As Decimal?
        Get
            Return _InterestRate
        End Get
        Set(ByVal Value As Decimal?)
            _InterestRate = Value
        End Set
    End Property
    Public Overridable Property StaffInterestRate() As Decimal?
        Get
            Return _StaffInterestRate
        End Get
        Set(ByVal Value As Decimal?)
            _StaffInterestRate = Value
        End Set
    End Property
    Public Overridable Property SeniorCitizenInterestRate() As Decimal?
        Get
            Return _SeniorCitizenInterestRate
        End Get
        Set(ByVal Value As Decimal?)
            _SeniorCitizenInterestRate = Value
        End Set
    End Property
    ''' <summary>
    ''' ExtraRateForSociety is kept as a separate value; the class never adds it to InterestRate or
    ''' any other rate.
    ''' </summary>
    Public Overridable Property ExtraRateForSociety() As Decimal?
        Get
            Return _ExtraRateForSociety
        End Get
        Set(ByVal Value As Decimal?)
            _ExtraRateForSociety = Value
        End Set
    End Property
End Class
End Namespace
