' Holds one affordability record as fourteen nullable values: identifiers, loan and income
' amounts, tenor and its unit, repayment, test and stake amounts, a consideration flag, and
' creation and modification stamps. Values arrive either through the full constructor or through
' the setters after the empty constructor, and the getters return each field unchanged. No
' property validates, computes or links to another, so the caller must keep any relation among the
' amounts, such as repayment against income. Every property is Overridable, so a derived class may
' replace any accessor.
Namespace Model
Public Class x_PMIAffordability
    Inherits AdEntity

#Region " Private Fields "

    ''' <summary>
    ''' Each field is nullable, so an unset value reads as Nothing rather than zero or False.
    ''' Arithmetic on these values propagates Nothing, for example LoanAmount Nothing plus 5 gives
    ''' Nothing, so check HasValue first.
    ''' </summary>
    Private _PMIAffordabilityTestId As Integer?
    Private _PMIBatchDetailId As Integer?
    Private _LoanAmount As Decimal?
    Private _MonthlyIncome As Decimal?
    ''' <summary>
    ''' Tenor and TenorUnit are separate integers, and nothing here converts or checks one against
    ''' the other.
    ''' </summary>
    Private _Tenor As Integer?
    Private _TenorUnit As Integer?
    Private _RepaymentAmount As Decimal?
    Private _AffordabilityTest As Decimal?
    Private _PersonalStake As Decimal?
    ''' <summary>
    ''' IsConsidered has three states: True, False, or Nothing when it was never set. A Visual Basic
    ''' If treats Nothing as False.
    ''' </summary>
    Private _IsConsidered As Boolean?
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?

#End Region

#Region " Constractuors "

    ''' <summary>
    ''' Leaves every field as Nothing, for callers that fill values one by one through the setters.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional, and neighbouring ones share a type, such as tenor and tenorunit. A
    ''' swapped pair still compiles, so keep the argument order aligned with the field order. Any
    ''' argument may be Nothing.
    ''' </summary>
    Public Sub New(ByVal pmiaffordabilitytestid As Integer?, ByVal pmibatchdetailid As Integer?, ByVal loanamount As Decimal?, ByVal monthlyincome As Decimal?, ByVal tenor As Integer?, ByVal tenorunit As Integer?, ByVal repaymentamount As Decimal?, ByVal affordabilitytest As Decimal?, ByVal personalstake As Decimal?, ByVal isconsidered As Boolean?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
        Me._PMIAffordabilityTestId = pmiaffordabilitytestid
        Me._PMIBatchDetailId = pmibatchdetailid
        Me._LoanAmount = loanamount
        Me._MonthlyIncome = monthlyincome
        Me._Tenor = tenor
        Me._TenorUnit = tenorunit
        Me._RepaymentAmount = repaymentamount
        Me._AffordabilityTest = affordabilitytest
        Me._PersonalStake = personalstake
        Me._IsConsidered = isconsidered
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The accessors only pass values through, with no validation or notification. Changing a value
    ''' never updates CreatedBy through LastModifiedOn, so the caller must set those fields.
    ''' </summary>
    Public Overridable Property PMIAffordabilityTestId() As Integer?
        Get
            Return Me._PMIAffordabilityTestId
        End Get
        Set(ByVal Value As Integer?)
            Me._PMIAffordabilityTestId = Value
        End Set
    End Property

    Public Overridable Property PMIBatchDetailId() As Integer?
        Get
            Return Me._PMIBatchDetailId
        End Get
        Set(ByVal Value As Integer?)
            Me._PMIBatchDetailId = Value
        End Set
    End Property

    Public Overridable Property LoanAmount() As Decimal?
        Get
            Return Me._LoanAmount
        End Get
        Set(ByVal Value As Decimal?)
            Me._LoanAmount = Value
        End Set
    End Property

    Public Overridable Property MonthlyIncome() As Decimal?
        Get
            Return Me._MonthlyIncome
        End Get
        Set(ByVal Value As Decimal?)
            Me._MonthlyIncome = Value
        End Set
    End Property

    Public Overridable Property Tenor() As Integer?
        Get
            Return Me._Tenor
        End Get
        Set(ByVal Value As Integer?)
            Me._Tenor = Value
        End Set
    End Property

    Public Overridable Property TenorUnit() As Integer?
        Get
            Return Me._TenorUnit
        End Get
        Set(ByVal Value As Integer?)
            Me._TenorUnit = Value
        End Set
    End Property

    Public Overridable Property RepaymentAmount() As Decimal?
        Get
            Return Me._RepaymentAmount
        End Get
        Set(ByVal Value As Decimal?)
            Me._RepaymentAmount = Value
        End Set
    End Property

    Public Overridable Property AffordabilityTest() As Decimal?
        Get
            Return Me._AffordabilityTest
        End Get
        Set(ByVal Value As Decimal?)
            Me._AffordabilityTest = Value
        End Set
    End Property

    Public Overridable Property PersonalStake() As Decimal?
        Get
            Return Me._PersonalStake
        End Get
        Set(ByVal Value As Decimal?)
            Me._PersonalStake = Value
        End Set
    End Property

    Public Overridable Property IsConsidered() As Boolean?
        Get
            Return Me._IsConsidered
        End Get
        Set(ByVal Value As Boolean?)
            Me._IsConsidered = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Integer?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As Integer?)
            Me._CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            Me._CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As Integer?)
            Me._LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Any DateTime assigned here, local or UTC, is returned exactly as stored, with no conversion.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            Me._LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
