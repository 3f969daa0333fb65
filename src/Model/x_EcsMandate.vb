' Holds one mandate record as a flat set of nullable values with no behaviour of its own. Values
' enter either all at once through the positional constructor or one at a time through the
' properties, and leave only through the property getters. Each property reads and writes its own
' private backing field, so no two members share state and no call order is required. Nothing is
' validated or derived, and whatever is stored is returned unchanged.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter while the
''' backing fields stay private to this class.
''' </summary>
Public Class x_EcsMandate
    ''' <summary>
    ''' Leaves every field at its default: each Nullable field has HasValue False and the three
    ''' String fields are Nothing, so a caller can fill in only the properties it needs.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies its 22 arguments straight into the backing fields, in the same order as the
    ''' properties. They are matched by position and many share a type, so swapping two Integer? or
    ''' Date? arguments still compiles but stores the values under the wrong properties. Pass
    ''' Nothing for any value that is unknown.
    ''' </summary>
    Public Sub New(ByVal ecsmandateid As Nullable(Of Integer), ByVal isdebitcredit As Nullable(Of Integer), ByVal transactiondate As Nullable(Of Date), ByVal accountid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal ecstypeid As Nullable(Of Integer), ByVal ecscompanyid As Nullable(Of Integer), ByVal fromdate As Nullable(Of Date), ByVal todate As Nullable(Of Date), ByVal executionday As Nullable(Of Integer), ByVal frequency As Nullable(Of Integer), ByVal ecsamount As Nullable(Of Decimal), ByVal remarks As String, ByVal enteredby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal banklistid As Nullable(Of Integer), ByVal branchlistid As Nullable(Of Integer), ByVal accountuserno As String, ByVal sequenceno As String)
        _EcsMandateId = ecsmandateid
        _IsDebitCredit = isdebitcredit
        _TransactionDate = transactiondate
        _AccountId = accountid
        _OrgElementId = orgelementid
        _EcsTypeId = ecstypeid
        _EcsCompanyId = ecscompanyid
        _FromDate = fromdate
        _ToDate = todate
        _ExecutionDay = executionday
        _Frequency = frequency
        _EcsAmount = ecsamount
        _Remarks = remarks
        _EnteredBy = enteredby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _BankListId = banklistid
        _BranchListId = branchlistid
        _AccountUserNo = accountuserno
        _SequenceNo = sequenceno
    End Sub

    ''' <summary>
    ''' Every property below follows the same pattern: the getter returns the backing field and the
    ''' setter overwrites it, with no check for Nothing, range or duplicates.
    ''' </summary>
    Public Overridable Property EcsMandateId() As Nullable(Of Integer)
        Get
            Return _EcsMandateId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Visual Basic names are case-insensitive, so Value here refers to the setter's value
            ' parameter.
            _EcsMandateId = Value
        End Set
    End Property
    Private _EcsMandateId As Nullable(Of Integer)
    ''' <summary>
    ''' Typed as Integer? rather than Boolean, so any integer, or Nothing, can be stored.
    ''' </summary>
    Public Overridable Property IsDebitCredit() As Nullable(Of Integer)
        Get
            Return _IsDebitCredit
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _IsDebitCredit = Value
        End Set
    End Property
    Private _IsDebitCredit As Nullable(Of Integer)
    Public Overridable Property TransactionDate() As Nullable(Of Date)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _TransactionDate = Value
        End Set
    End Property
    Private _TransactionDate As Nullable(Of Date)
    Public Overridable Property AccountId() As Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _AccountId = Value
        End Set
    End Property
    Private _AccountId As Nullable(Of Integer)
    Public Overridable Property OrgElementId() As Nullable(Of Integer)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _OrgElementId = Value
        End Set
    End Property
    Private _OrgElementId As Nullable(Of Integer)
    Public Overridable Property EcsTypeId() As Nullable(Of Integer)
        Get
            Return _EcsTypeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EcsTypeId = Value
        End Set
    End Property
    Private _EcsTypeId As Nullable(Of Integer)
    Public Overridable Property EcsCompanyId() As Nullable(Of Integer)
        Get
            Return _EcsCompanyId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EcsCompanyId = Value
        End Set
    End Property
    Private _EcsCompanyId As Nullable(Of Integer)
    ''' <summary>
    ''' FromDate and ToDate are independent, and nothing here keeps FromDate on or before ToDate.
    ''' </summary>
    Public Overridable Property FromDate() As Nullable(Of Date)
        Get
            Return _FromDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _FromDate = Value
        End Set
    End Property
    Private _FromDate As Nullable(Of Date)
    Public Overridable Property ToDate() As Nullable(Of Date)
        Get
            Return _ToDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _ToDate = Value
        End Set
    End Property
    Private _ToDate As Nullable(Of Date)
    ''' <summary>
    ''' Stored as given with no range check, so a value such as 0 or 45 is kept exactly as assigned.
    ''' </summary>
    Public Overridable Property ExecutionDay() As Nullable(Of Integer)
        Get
            Return _ExecutionDay
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ExecutionDay = Value
        End Set
    End Property
    Private _ExecutionDay As Nullable(Of Integer)
    Public Overridable Property Frequency() As Nullable(Of Integer)
        Get
            Return _Frequency
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Frequency = Value
        End Set
    End Property
    Private _Frequency As Nullable(Of Integer)
    ''' <summary>
    ''' Decimal keeps the amount in base ten, so a value such as 1250.75 round-trips without binary
    ''' rounding. Nothing stays distinct from zero.
    ''' </summary>
    Public Overridable Property EcsAmount() As Nullable(Of Decimal)
        Get
            Return _EcsAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _EcsAmount = Value
        End Set
    End Property
    Private _EcsAmount As Nullable(Of Decimal)
    ''' <summary>
    ''' Remarks is a reference type, so an unset value is Nothing rather than a Nullable structure
    ''' with HasValue False.
    ''' </summary>
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = Value
        End Set
    End Property
    Private _Remarks As String
    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EnteredBy = Value
        End Set
    End Property
    Private _EnteredBy As Nullable(Of Integer)
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Integer)
    ''' <summary>
    ''' The audit fields are plain storage, and nothing in this class stamps CreatedOn or
    ''' LastModifiedOn, so the caller must set them.
    ''' </summary>
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of Date)
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Integer)
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property
    Private _LastModifiedOn As Nullable(Of Date)
    Public Overridable Property BankListId() As Nullable(Of Integer)
        Get
            Return _BankListId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BankListId = Value
        End Set
    End Property
    Private _BankListId As Nullable(Of Integer)
    Public Overridable Property BranchListId() As Nullable(Of Integer)
        Get
            Return _BranchListId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BranchListId = Value
        End Set
    End Property
    Private _BranchListId As Nullable(Of Integer)
    ''' <summary>
    ''' Kept as a String rather than a number, so the text is returned exactly as assigned, leading
    ''' zeros included.
    ''' </summary>
    Public Overridable Property AccountUserNo() As String
        Get
            Return _AccountUserNo
        End Get
        Set(ByVal value As String)
            _AccountUserNo = Value
        End Set
    End Property
    Private _AccountUserNo As String
    ''' <summary>
    ''' SequenceNo is also a String, so comparing two values orders them as text, which puts "10"
    ''' before "9".
    ''' </summary>
    Public Overridable Property SequenceNo() As String
        Get
            Return _SequenceNo
        End Get
        Set(ByVal value As String)
            _SequenceNo = Value
        End Set
    End Property
    Private _SequenceNo As String
End Class
End Namespace
