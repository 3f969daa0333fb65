' Holds one budget line of a course application as a plain data object: which budget head it
' belongs to, the proposed and approved amounts, remarks from the applicant and from the approving
' authority, and who created and last changed it and when. Values enter either all at once through
' the full constructor or one at a time through the properties, and both routes write the same
' private fields. No member validates, computes or links any value, so every rule about amounts or
' audit data must live in the calling code.
Imports Pelravia.Bank.Model
Namespace Model
Public Class t_CourseBudget
    Inherits AdEntity
    ''' <summary>
    ''' Leaves every field as Nothing, so a caller using this constructor must set each needed
    ''' property afterwards.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies each argument straight into its field with no checks. Several parameters share a
    ''' type, so swapped arguments still compile: passing a modifier id as createdby and a creator
    ''' id as lastmodifiedby goes unnoticed.
    ''' </summary>
    Public Sub New(ByVal coursebudgetid As System.Nullable(Of Integer), ByVal courseapplicationid As System.Nullable(Of Integer), ByVal budgetheadid As System.Nullable(Of Integer), ByVal proposedamount As System.Nullable(Of Decimal), ByVal approvedamount As System.Nullable(Of Decimal), ByVal applicantremarks As String, ByVal authorityremarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))

        Me._CourseBudgetId = coursebudgetid
        Me._CourseApplicationId = courseapplicationid
        Me._BudgetHeadId = budgetheadid
        Me._ProposedAmount = proposedamount
        Me._ApprovedAmount = approvedamount
        Me._ApplicantRemarks = applicantremarks
        Me._AuthorityRemarks = authorityremarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon

    End Sub
    ''' <summary>
    ''' Nullable fields let Nothing mean "not recorded", which stays distinct from a stored 0.
    ''' </summary>
    Private _CourseBudgetId As System.Nullable(Of Integer)
    Private _CourseApplicationId As System.Nullable(Of Integer)
    Private _BudgetHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Nothing here is not a proposal of 0. Code that sums amounts must treat Nothing as absent, or
    ''' test HasValue first.
    ''' </summary>
    Private _ProposedAmount As System.Nullable(Of Decimal)
    ''' <summary>
    ''' No link to ProposedAmount is kept. An approved 12000 against a proposed 10000, or an
    ''' approved value with no proposal at all, is stored as given.
    ''' </summary>
    Private _ApprovedAmount As System.Nullable(Of Decimal)
    Private _ApplicantRemarks As String
    Private _AuthorityRemarks As String
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)


    ''' <summary>
    ''' The properties only read and write their fields. Because they are Overridable, a derived
    ''' type can replace this behaviour, so code in this class alone does not fix what a get or set
    ''' does.
    ''' </summary>
    Public Overridable Property CourseBudgetId() As System.Nullable(Of Integer)
        Get
            Return _CourseBudgetId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CourseBudgetId = value
        End Set
    End Property

    Public Overridable Property CourseApplicationId() As System.Nullable(Of Integer)
        Get
            Return _CourseApplicationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CourseApplicationId = value
        End Set
    End Property

    Public Overridable Property BudgetHeadId() As System.Nullable(Of Integer)
        Get
            Return _BudgetHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _BudgetHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' No range check is made, so negative or zero amounts are accepted.
    ''' </summary>
    Public Overridable Property ProposedAmount() As System.Nullable(Of Decimal)
        Get
            Return _ProposedAmount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _ProposedAmount = value
        End Set
    End Property

    Public Overridable Property ApprovedAmount() As System.Nullable(Of Decimal)
        Get
            Return _ApprovedAmount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _ApprovedAmount = value
        End Set
    End Property

    Public Overridable Property ApplicantRemarks() As String
        Get
            Return _ApplicantRemarks
        End Get
        Set(ByVal value As String)
            _ApplicantRemarks = value
        End Set
    End Property

    Public Overridable Property AuthorityRemarks() As String
        Get
            Return _AuthorityRemarks
        End Get
        Set(ByVal value As String)
            _AuthorityRemarks = value
        End Set
    End Property

    ''' <summary>
    ''' The audit properties are never filled in by this class. Whoever saves a record must set
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
