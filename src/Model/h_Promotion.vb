' Holds one promotion record as plain data: fourteen private fields, each exposed by an
' Overridable property whose getter and setter only read and write that field, with no validation
' or derived values. A record can be created empty and filled through the properties, or filled in
' one step by the fourteen-argument constructor, which copies each argument into its matching
' field. Every value-type field is Nullable, so any of them can stay unset, and the two String
' fields can be Nothing. Instances share no state.
Namespace Model
Public Class h_Promotion
    ''' <summary>
    ''' Nullable fields keep "not set" apart from zero or False: an unassigned PromotionId has
    ''' HasValue False, not the value 0.
    ''' </summary>
    Private _PromotionId As System.Nullable(Of Integer)
    Private _EmployeeId As System.Nullable(Of Integer)
    Private _PromotionDate As System.Nullable(Of Date)
    Private _ReferenceNo As String
    ''' <summary>
    ''' DesignationId and DesignationIdNew are stored separately; nothing here checks that they
    ''' differ or links them to IsDemotion.
    ''' </summary>
    Private _DesignationId As System.Nullable(Of Integer)
    Private _DesignationIdNew As System.Nullable(Of Integer)
    Private _StepId As System.Nullable(Of Integer)
    ''' <summary>
    ''' IsConfirmed has three states: True, False, or no value at all.
    ''' </summary>
    Private _IsConfirmed As System.Nullable(Of Boolean)
    Private _Remarks As String
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of Date)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of Date)
    Private _IsDemotion As System.Nullable(Of Boolean)

    ''' <summary>
    ''' The empty constructor leaves every field at Nothing, so each Nullable property reports
    ''' HasValue False until a caller assigns it.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional, and several share a type. For example, designationid and
    ''' designationidnew are both Nullable(Of Integer), so swapping them still compiles but stores
    ''' each value in the wrong field.
    ''' </summary>
    Public Sub New( _
             ByVal promotionid As System.Nullable(Of Integer), _
               ByVal employeeid As System.Nullable(Of Integer), _
                ByVal promotiondate As System.Nullable(Of Date), _
             ByVal referenceno As String, _
             ByVal designationid As System.Nullable(Of Integer), _
             ByVal designationidnew As System.Nullable(Of Integer), _
             ByVal stepid As System.Nullable(Of Integer), _
             ByVal isconfirmed As System.Nullable(Of Boolean), _
             ByVal remarks As String, _
             ByVal createdby As System.Nullable(Of Integer), _
             ByVal createdon As System.Nullable(Of Date), _
             ByVal lastmodifiedby As System.Nullable(Of Integer), _
             ByVal lastmodifiedon As System.Nullable(Of Date), _
             ByVal isdemotion As System.Nullable(Of Boolean))
        ' Fields are assigned directly rather than through the properties, so setters overridden
        ' in a derived class do not run during construction.
        _PromotionId = promotionid
        _EmployeeId = employeeid
        _PromotionDate = promotiondate
        _ReferenceNo = referenceno
        _DesignationId = designationid
        _DesignationIdNew = designationidnew
        _StepId = stepid
        _IsConfirmed = isconfirmed
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _IsDemotion = isdemotion
    End Sub

    ''' <summary>
    ''' Every property is Overridable, so a derived class can change what a getter returns or what a
    ''' setter stores without affecting the constructor's direct field writes.
    ''' </summary>
    Public Overridable Property PromotionId() As System.Nullable(Of Integer)
        Get
            Return _PromotionId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _PromotionId = value
        End Set
    End Property

    Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _EmployeeId = value
        End Set
    End Property

    Public Overridable Property PromotionDate() As System.Nullable(Of Date)
        Get
            Return _PromotionDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _PromotionDate = value
        End Set
    End Property

    ''' <summary>
    ''' ReferenceNo is kept exactly as given; no trimming, format check or uniqueness check happens
    ''' here.
    ''' </summary>
    Public Overridable Property ReferenceNo() As String
        Get
            Return _ReferenceNo
        End Get
        Set(ByVal value As String)
            _ReferenceNo = value
        End Set
    End Property


    Public Overridable Property DesignationId() As System.Nullable(Of Integer)
        Get
            Return _DesignationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DesignationId = value
        End Set
    End Property

    Public Overridable Property DesignationIdNew() As System.Nullable(Of Integer)
        Get
            Return _DesignationIdNew
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DesignationIdNew = value
        End Set
    End Property

    Public Overridable Property StepId() As System.Nullable(Of Integer)
        Get
            Return _StepId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _StepId = value
        End Set
    End Property

    Public Overridable Property IsConfirmed() As System.Nullable(Of Boolean)
        Get
            Return _IsConfirmed
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsConfirmed = value
        End Set
    End Property

    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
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

    ''' <summary>
    ''' CreatedOn and LastModifiedOn are never stamped by this class; they hold only what a caller
    ''' supplies.
    ''' </summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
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

    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' IsDemotion is not computed from the designation fields, so it stays without a value unless a
    ''' caller sets it.
    ''' </summary>
    Public Overridable Property IsDemotion() As System.Nullable(Of Boolean)
        Get
            Return _IsDemotion
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsDemotion = value
        End Set
    End Property

End Class
End Namespace
