' Holds a single record as a plain mutable object: an integer key and related integer ids, several
' dates, a name, two tri-state flags, and created/modified stamps. It can be built empty and
' filled through its properties, or filled all at once by the full constructor. Neither path
' validates values or relates one field to another. Every property reads and writes its own
' private backing field, and no state is shared between them.
Namespace Model
''' <summary>
''' Has no Inherits clause, so it derives from Object, and Equals compares instances by reference
''' rather than by field values.
''' </summary>
Public Class b_FinancialYear

#Region "Constructors"
    ''' <summary>
    ''' Leaves every Nullable field without a value (HasValue is False) and the name as Nothing, so
    ''' callers can then set only the properties they need.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its backing field with no checks, so an end date earlier than the
    ''' start date is accepted. Many parameters share a type, so passing enddate and startdate in
    ''' the wrong positions still compiles and silently swaps them.
    ''' </summary>
    Public Sub New( _
            ByVal financialyearid As System.Nullable(Of Integer), _
            ByVal startdate As System.Nullable(Of DateTime), _
            ByVal enddate As System.Nullable(Of DateTime), _
            ByVal financialyearname As String, _
            ByVal cashbookstartdate As System.Nullable(Of DateTime), _
            ByVal yearcompletionflag As System.Nullable(Of Boolean), _
            ByVal orgelementid As System.Nullable(Of Integer), _
            ByVal createdby As System.Nullable(Of Integer), _
            ByVal createdon As System.Nullable(Of DateTime), _
            ByVal lastmodifiedby As System.Nullable(Of Integer), _
            ByVal lastmodifiedon As System.Nullable(Of DateTime), _
            ByVal yearclosingactivitydate As System.Nullable(Of DateTime), _
            ByVal yearclosingactivitydone As System.Nullable(Of Boolean))
        ' Writes to the fields directly instead of through the properties, so an overriding setter
        ' in a derived class does not run during construction.
        _FinancialYearId = financialyearid
        _StartDate = startdate
        _EndDate = enddate
        _FinancialYearName = financialyearname
        _CashBookStartDate = cashbookstartdate
        _YearCompletionFlag = yearcompletionflag
        _OrgElementId = orgelementid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _YearClosingActivityDate = yearclosingactivitydate
        _YearClosingActivityDone = yearclosingactivitydone
    End Sub
#End Region
    ''' <summary>
    ''' Every value-typed field is Nullable, so "not set" (Nothing) stays distinct from 0, False or
    ''' DateTime.MinValue.
    ''' </summary>
    Private _FinancialYearId As System.Nullable(Of Integer)
    Private _StartDate As System.Nullable(Of DateTime)
    Private _EndDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' As the only reference-typed field, this one has no Nullable wrapper, and Nothing and an
    ''' empty string remain two different values.
    ''' </summary>
    Private _FinancialYearName As String
    Private _CashBookStartDate As System.Nullable(Of DateTime)
    Private _YearCompletionFlag As System.Nullable(Of Boolean)
    Private _OrgElementId As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _YearClosingActivityDate As System.Nullable(Of DateTime)
    Private _YearClosingActivityDone As System.Nullable(Of Boolean)

    ''' <summary>
    ''' Each property is Overridable, so a derived class can replace its getter and setter. The base
    ''' implementation only passes the value through to its backing field.
    ''' </summary>
    Public Overridable Property FinancialYearId() As System.Nullable(Of Integer)
        Get
            Return _FinancialYearId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _FinancialYearId = value
        End Set
    End Property
    Public Overridable Property StartDate() As System.Nullable(Of DateTime)
        Get
            Return _StartDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _StartDate = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here or in StartDate keeps the two dates in order, so callers that depend on the
    ''' range must check it themselves.
    ''' </summary>
    Public Overridable Property EndDate() As System.Nullable(Of DateTime)
        Get
            Return _EndDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _EndDate = value
        End Set
    End Property
    Public Overridable Property FinancialYearName() As String
        Get
            Return _FinancialYearName
        End Get
        Set(ByVal value As String)
            _FinancialYearName = value
        End Set
    End Property
    Public Overridable Property CashBookStartDate() As System.Nullable(Of DateTime)
        Get
            Return _CashBookStartDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CashBookStartDate = value
        End Set
    End Property
    ''' <summary>
    ''' Has three states (Nothing, True, False). In a Visual Basic If, Nothing is treated as False,
    ''' which makes "unset" indistinguishable from False unless HasValue is checked.
    ''' </summary>
    Public Overridable Property YearCompletionFlag() As System.Nullable(Of Boolean)
        Get
            Return _YearCompletionFlag
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _YearCompletionFlag = value
        End Set
    End Property
    Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OrgElementId = value
        End Set
    End Property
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
    Public Overridable Property YearClosingActivityDate() As System.Nullable(Of DateTime)
        Get
            Return _YearClosingActivityDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _YearClosingActivityDate = value
        End Set
    End Property
    ''' <summary>
    ''' Like YearCompletionFlag, this is tri-state, and it is stored separately from
    ''' YearClosingActivityDate, so the class does not keep the flag and the date consistent with
    ''' each other.
    ''' </summary>
    Public Overridable Property YearClosingActivityDone() As System.Nullable(Of Boolean)
        Get
            Return _YearClosingActivityDone
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _YearClosingActivityDone = value
        End Set
    End Property
End Class
End Namespace
