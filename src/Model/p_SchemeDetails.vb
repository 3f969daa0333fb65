' Holds one set of loan-scheme settings as a mutable record of 25 nullable values. These are
' identifiers for the scheme and its lookup settings, period, sanction-amount and interest-rate
' limits, three yes/no switches, and creation and modification audit stamps. Values enter either
' all at once through the full constructor or one at a time through the properties. Each property
' reads and writes only its own backing field. No member checks, converts or relates one value to
' another, so ranges and consistency depend on the code that fills and reads the object.
Namespace Model
Partial Public Class p_SchemeDetails
    ''' <summary>
    ''' Every backing field is a Nullable, so an unset value stays Nothing and can be told apart
    ''' from a real 0 or False. Reading .Value while HasValue is False throws
    ''' InvalidOperationException, so readers should test HasValue or use GetValueOrDefault.
    ''' </summary>
    Private _SchemeDetailsId As System.Nullable(Of Int32)
    Private _SchemeId As System.Nullable(Of Int32)
    Private _CalFrequencyId As System.Nullable(Of Int32)
    Private _SanctionAutorityId As System.Nullable(Of Int32)
    Private _DisbursementAutorityId As System.Nullable(Of Int32)
    Private _LoanChargesId As System.Nullable(Of Int32)
    Private _CalculationTypeId As System.Nullable(Of Int32)
    Private _InterestCompoundingFrequencyId As System.Nullable(Of Int32)
    Private _InterestApplicationFrequencyId As System.Nullable(Of Int32)
    ''' <summary>
    ''' MinPeriod and MaxPeriod are stored independently, and nothing here keeps the minimum at or
    ''' below the maximum. For example, MinPeriod 12 with MaxPeriod 6 is accepted and stored as
    ''' given.
    ''' </summary>
    Private _MinPeriod As System.Nullable(Of Int32)
    Private _MaxPeriod As System.Nullable(Of Int32)
    ''' <summary>
    ''' Amounts and rates use Decimal, which holds base-ten fractions such as 10.25 exactly. Like
    ''' the periods, each min and max pair carries no ordering or sign check.
    ''' </summary>
    Private _MinSanctionAmount As System.Nullable(Of Decimal)
    Private _MaxSanctionAmount As System.Nullable(Of Decimal)
    Private _MinInterestRate As System.Nullable(Of Decimal)
    Private _MaxInterestRate As System.Nullable(Of Decimal)
    Private _RepayFrequencyId As System.Nullable(Of Int32)
    Private _MaxMoratoriumPeriod As System.Nullable(Of Int32)
    ''' <summary>
    ''' The three Boolean switches are tri-state: True, False or Nothing. A VB If test treats
    ''' Nothing as False, so code that must handle an unset switch differently from an explicit
    ''' False has to check HasValue first.
    ''' </summary>
    Private _IsSubsidyAllowed As System.Nullable(Of Boolean)
    Private _InterestTypeId As System.Nullable(Of Int32)
    Private _IsPostInttReceivable As System.Nullable(Of Boolean)
    Private _IsMultipleDisbAllowed As System.Nullable(Of Boolean)
    ''' <summary>
    ''' The class never stamps the audit fields itself. CreatedBy, CreatedOn, LastModifiedBy and
    ''' LastModifiedOn stay Nothing unless a caller supplies them.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves all 25 fields at Nothing, for callers that fill values one property at a time.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Arguments are matched to fields purely by position. Most share the type Nullable(Of Int32),
    ''' so two ids passed in swapped order compile and run without error and silently land in the
    ''' wrong fields. When a field is added or removed, keep this parameter list, the assignment
    ''' block below and every caller in the same order. Nothing is accepted for any argument.
    ''' </summary>
    Public Sub New(ByVal schemedetailsid As System.Nullable(Of Int32), ByVal schemeid As System.Nullable(Of Int32), ByVal calfrequencyid As System.Nullable(Of Int32), ByVal sanctionautorityid As System.Nullable(Of Int32), ByVal disbursementautorityid As System.Nullable(Of Int32), ByVal loanchargesid As System.Nullable(Of Int32), ByVal calculationtypeid As System.Nullable(Of Int32), ByVal interestcompoundingfrequencyid As System.Nullable(Of Int32), ByVal interestapplicationfrequencyid As System.Nullable(Of Int32), ByVal minperiod As System.Nullable(Of Int32), ByVal maxperiod As System.Nullable(Of Int32), ByVal minsanctionamount As System.Nullable(Of Decimal), ByVal maxsanctionamount As System.Nullable(Of Decimal), ByVal mininterestrate As System.Nullable(Of Decimal), ByVal maxinterestrate As System.Nullable(Of Decimal), ByVal repayfrequencyid As System.Nullable(Of Int32), ByVal maxmoratoriumperiod As System.Nullable(Of Int32), ByVal issubsidyallowed As System.Nullable(Of Boolean), ByVal interesttypeid As System.Nullable(Of Int32), ByVal ispostinttreceivable As System.Nullable(Of Boolean), ByVal ismultipledisballowed As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        MyBase.New()
        ' Each assignment stores the argument exactly as passed, Nothing included, with no
        ' defaulting or range check.
        _SchemeDetailsId = schemedetailsid
        _SchemeId = schemeid
        _CalFrequencyId = calfrequencyid
        _SanctionAutorityId = sanctionautorityid
        _DisbursementAutorityId = disbursementautorityid
        _LoanChargesId = loanchargesid
        _CalculationTypeId = calculationtypeid
        _InterestCompoundingFrequencyId = interestcompoundingfrequencyid
        _InterestApplicationFrequencyId = interestapplicationfrequencyid
        _MinPeriod = minperiod
        _MaxPeriod = maxperiod
        _MinSanctionAmount = minsanctionamount
        _MaxSanctionAmount = maxsanctionamount
        _MinInterestRate = mininterestrate
        _MaxInterestRate = maxinterestrate
        _RepayFrequencyId = repayfrequencyid
        _MaxMoratoriumPeriod = maxmoratoriumperiod
        _IsSubsidyAllowed = issubsidyallowed
        _InterestTypeId = interesttypeid
        _IsPostInttReceivable = ispostinttreceivable
        _IsMultipleDisbAllowed = ismultipledisballowed
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' All properties are Overridable, so a derived class may add checks or side effects. Without
    ''' an override, a getter returns exactly the last value written by its setter or by the
    ''' constructor.
    ''' </summary>
    Public Overridable Property SchemeDetailsId() As System.Nullable(Of Int32)
        Get
            Return _SchemeDetailsId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            ' The setter accepts Nothing, which clears a value that was set earlier.
            _SchemeDetailsId = Value
        End Set
    End Property

    Public Overridable Property SchemeId() As System.Nullable(Of Int32)
        Get
            Return _SchemeId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _SchemeId = Value
        End Set
    End Property

    Public Overridable Property CalFrequencyId() As System.Nullable(Of Int32)
        Get
            Return _CalFrequencyId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CalFrequencyId = Value
        End Set
    End Property

    ''' <summary>
    ''' SanctionAutorityId and DisbursementAutorityId are separate fields with no link enforced
    ''' between them; either may be set while the other stays Nothing.
    ''' </summary>
    Public Overridable Property SanctionAutorityId() As System.Nullable(Of Int32)
        Get
            Return _SanctionAutorityId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _SanctionAutorityId = Value
        End Set
    End Property

    Public Overridable Property DisbursementAutorityId() As System.Nullable(Of Int32)
        Get
            Return _DisbursementAutorityId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _DisbursementAutorityId = Value
        End Set
    End Property

    Public Overridable Property LoanChargesId() As System.Nullable(Of Int32)
        Get
            Return _LoanChargesId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LoanChargesId = Value
        End Set
    End Property

    Public Overridable Property CalculationTypeId() As System.Nullable(Of Int32)
        Get
            Return _CalculationTypeId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CalculationTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' The compounding and application frequency ids are stored separately from CalFrequencyId and
    ''' RepayFrequencyId, and no member compares any of the four.
    ''' </summary>
    Public Overridable Property InterestCompoundingFrequencyId() As System.Nullable(Of Int32)
        Get
            Return _InterestCompoundingFrequencyId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _InterestCompoundingFrequencyId = Value
        End Set
    End Property

    Public Overridable Property InterestApplicationFrequencyId() As System.Nullable(Of Int32)
        Get
            Return _InterestApplicationFrequencyId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _InterestApplicationFrequencyId = Value
        End Set
    End Property

    Public Overridable Property MinPeriod() As System.Nullable(Of Int32)
        Get
            Return _MinPeriod
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            ' Assigning MinPeriod does not look at MaxPeriod, so the pair can be left inconsistent
            ' by either setter.
            _MinPeriod = Value
        End Set
    End Property

    Public Overridable Property MaxPeriod() As System.Nullable(Of Int32)
        Get
            Return _MaxPeriod
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _MaxPeriod = Value
        End Set
    End Property

    Public Overridable Property MinSanctionAmount() As System.Nullable(Of Decimal)
        Get
            Return _MinSanctionAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' A negative or zero amount is stored unchanged, since the setter copies Value
            ' directly.
            _MinSanctionAmount = Value
        End Set
    End Property

    Public Overridable Property MaxSanctionAmount() As System.Nullable(Of Decimal)
        Get
            Return _MaxSanctionAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _MaxSanctionAmount = Value
        End Set
    End Property

    Public Overridable Property MinInterestRate() As System.Nullable(Of Decimal)
        Get
            Return _MinInterestRate
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' Rates are kept as plain Decimal numbers with no scaling; whether 10.5 means a
            ' percentage is left to the code that reads them.
            _MinInterestRate = Value
        End Set
    End Property

    Public Overridable Property MaxInterestRate() As System.Nullable(Of Decimal)
        Get
            Return _MaxInterestRate
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _MaxInterestRate = Value
        End Set
    End Property

    Public Overridable Property RepayFrequencyId() As System.Nullable(Of Int32)
        Get
            Return _RepayFrequencyId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _RepayFrequencyId = Value
        End Set
    End Property

    ''' <summary>
    ''' MaxMoratoriumPeriod is an upper limit only; it has no minimum counterpart and is not
    ''' compared with MaxPeriod here.
    ''' </summary>
    Public Overridable Property MaxMoratoriumPeriod() As System.Nullable(Of Int32)
        Get
            Return _MaxMoratoriumPeriod
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _MaxMoratoriumPeriod = Value
        End Set
    End Property

    ''' <summary>
    ''' IsSubsidyAllowed.GetValueOrDefault() returns False both for an explicit False and for an
    ''' unset value; only HasValue separates the two.
    ''' </summary>
    Public Overridable Property IsSubsidyAllowed() As System.Nullable(Of Boolean)
        Get
            Return _IsSubsidyAllowed
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            _IsSubsidyAllowed = Value
        End Set
    End Property

    Public Overridable Property InterestTypeId() As System.Nullable(Of Int32)
        Get
            Return _InterestTypeId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _InterestTypeId = Value
        End Set
    End Property

    Public Overridable Property IsPostInttReceivable() As System.Nullable(Of Boolean)
        Get
            Return _IsPostInttReceivable
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            _IsPostInttReceivable = Value
        End Set
    End Property

    ''' <summary>
    ''' IsMultipleDisbAllowed is stored only; nothing in this class counts or limits disbursements.
    ''' </summary>
    Public Overridable Property IsMultipleDisbAllowed() As System.Nullable(Of Boolean)
        Get
            Return _IsMultipleDisbAllowed
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            _IsMultipleDisbAllowed = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn keeps whatever DateTime the caller supplies, and its Kind (local, UTC or
    ''' unspecified) is not fixed. Comparing it with LastModifiedOn is only meaningful if both were
    ''' set under the same convention.
    ''' </summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedOn is not checked against CreatedOn, so an earlier modification time than
    ''' creation time is accepted.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
