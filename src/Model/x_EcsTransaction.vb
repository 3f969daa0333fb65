' Holds one transaction record as a plain set of values with no behaviour of its own: each public
' property reads or writes a matching private field, and nothing checks, converts or links the
' values. An instance is filled either property by property after the empty constructor, or all at
' once through the eighteen-argument constructor, which copies each argument straight into its
' field. Every value is a Nullable or a String, so an unset value is Nothing rather than zero,
' False or an empty string, and callers must test for that before use.
Namespace Model
Public Class x_EcsTransaction

#Region " Property "

    ''' <summary>
    ''' Overridable, like every property here, so a derived class can replace the getter or setter
    ''' and add checks or side effects on read and write.
    ''' </summary>
    Public Overridable Property EcsTransactionId() As Nullable(Of System.Int32)
        Get
            ' Getters assign to the property name, the Visual Basic form of returning a value. An
            ' unset field comes back as a Nullable whose HasValue is False.
            EcsTransactionId = _EcsTransactionId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _EcsTransactionId = Value
        End Set
    End Property

    Public Overridable Property EcsLotNumber() As Nullable(Of System.Int32)
        Get
            EcsLotNumber = _EcsLotNumber
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _EcsLotNumber = Value
        End Set
    End Property
    Public Overridable Property EcsMandateId() As Nullable(Of System.Int32)
        Get
            EcsMandateId = _EcsMandateId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _EcsMandateId = Value
        End Set
    End Property
    Public Overridable Property EcsScheduleId() As Nullable(Of System.Int32)
        Get
            EcsScheduleId = _EcsScheduleId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _EcsScheduleId = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing means the date is unset, which stays distinct from DateTime.MinValue, the value a
    ''' non-nullable DateTime field would default to.
    ''' </summary>
    Public Overridable Property EcsTransactionDate() As Nullable(Of System.DateTime)
        Get
            EcsTransactionDate = _EcsTransactionDate
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _EcsTransactionDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as a nullable Int32 rather than a Boolean, so it can carry any integer. The class
    ''' places no range on it.
    ''' </summary>
    Public Overridable Property PassFlag() As Nullable(Of System.Int32)
        Get
            PassFlag = _PassFlag
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _PassFlag = Value
        End Set
    End Property
    Public Overridable Property TransactionType() As Nullable(Of System.Int32)
        Get
            TransactionType = _TransactionType
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _TransactionType = Value
        End Set
    End Property
    ''' <summary>
    ''' String properties stay Nothing, not an empty string, when never set. Code that calls string
    ''' methods on them must test for Nothing first.
    ''' </summary>
    Public Overridable Property EcsFlag() As System.String
        Get
            EcsFlag = _EcsFlag
        End Get
        Set(ByVal Value As System.String)
            _EcsFlag = Value
        End Set
    End Property
    Public Overridable Property ChequeReturnReasonId() As Nullable(Of System.Int32)
        Get
            ChequeReturnReasonId = _ChequeReturnReasonId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _ChequeReturnReasonId = Value
        End Set
    End Property
    Public Overridable Property Remarks() As System.String
        Get
            Remarks = _Remarks
        End Get
        Set(ByVal Value As System.String)
            _Remarks = Value
        End Set
    End Property
    Public Overridable Property EnteredBy() As Nullable(Of System.Int32)
        Get
            EnteredBy = _EnteredBy
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _EnteredBy = Value
        End Set
    End Property
    Public Overridable Property CreatedBy() As Nullable(Of System.Int32)
        Get
            CreatedBy = _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _CreatedBy = Value
        End Set
    End Property
    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get
            CreatedOn = _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike CreatedBy and EnteredBy, which are nullable Int32, this is a String, so the values
    ''' cannot be compared or copied across without conversion.
    ''' </summary>
    Public Overridable Property LastModifiedBy() As System.String
        Get
            LastModifiedBy = _LastModifiedBy
        End Get
        Set(ByVal Value As System.String)
            _LastModifiedBy = Value
        End Set
    End Property
    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get
            LastModifiedOn = _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Three-state: True, False, or Nothing for not yet set. Reading .Value while it is Nothing
    ''' throws InvalidOperationException, so test HasValue or compare explicitly.
    ''' </summary>
    Public Overridable Property IsVerify() As Nullable(Of System.Boolean)
        Get
            IsVerify = _IsVerify
        End Get
        Set(ByVal Value As Nullable(Of System.Boolean))
            _IsVerify = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal keeps exact base-ten values, so 100.10 plus 0.20 gives exactly 100.30. With lifted
    ''' arithmetic, a Nothing Amount plus 5 yields Nothing, not 5.
    ''' </summary>
    Public Overridable Property Amount() As Nullable(Of System.Decimal)
        Get
            Amount = _Amount
        End Get
        Set(ByVal Value As Nullable(Of System.Decimal))
            _Amount = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from Amount, and nothing here combines them. Any total is the caller's work, and
    ''' if either value is Nothing a lifted sum of the two is Nothing.
    ''' </summary>
    Public Overridable Property ReturnCharges() As Nullable(Of System.Decimal)
        Get
            ReturnCharges = _ReturnCharges
        End Get
        Set(ByVal Value As Nullable(Of System.Decimal))
            _ReturnCharges = Value
        End Set
    End Property
#End Region

#Region " Private Variable "

    ''' <summary>
    ''' Backing fields start as Nothing, so an object made with the empty constructor has every
    ''' property unset until assigned.
    ''' </summary>
    Private _EcsTransactionId As Nullable(Of System.Int32)
    Private _EcsLotNumber As Nullable(Of System.Int32)
    Private _EcsMandateId As Nullable(Of System.Int32)
    Private _EcsScheduleId As Nullable(Of System.Int32)
    Private _EcsTransactionDate As Nullable(Of System.DateTime)
    Private _PassFlag As Nullable(Of System.Int32)
    Private _TransactionType As Nullable(Of System.Int32)
    Private _EcsFlag As System.String
    Private _ChequeReturnReasonId As Nullable(Of System.Int32)
    Private _Remarks As System.String
    Private _EnteredBy As Nullable(Of System.Int32)
    Private _CreatedBy As Nullable(Of System.Int32)
    Private _CreatedOn As Nullable(Of System.DateTime)
    Private _LastModifiedBy As System.String
    Private _LastModifiedOn As Nullable(Of System.DateTime)
    Private _IsVerify As Nullable(Of System.Boolean)
    Private _Amount As Nullable(Of System.Decimal)
    Private _ReturnCharges As Nullable(Of System.Decimal)

#End Region

#Region " Constructor "
    ''' <summary>
    ''' Leaves every field Nothing, for callers that fill values one property at a time.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Arguments are positional and many share a type. Swapping two Int32 arguments, such as the
    ''' mandate and schedule ids, still compiles but silently stores each in the other's field;
    ''' named arguments avoid this.
    ''' </summary>
    Public Sub New(ByVal ecstransactionid As Nullable(Of System.Int32), ByVal ecslotnumber As Nullable(Of System.Int32), ByVal ecsmandateid As Nullable(Of System.Int32), ByVal ecsscheduleid As Nullable(Of System.Int32), ByVal ecstransactiondate As Nullable(Of System.DateTime), ByVal passflag As Nullable(Of System.Int32), ByVal transactiontype As Nullable(Of System.Int32), ByVal ecsflag As System.String, ByVal chequereturnreasonid As Nullable(Of System.Int32), ByVal remarks As System.String, ByVal enteredby As Nullable(Of System.Int32), ByVal createdby As Nullable(Of System.Int32), ByVal createdon As Nullable(Of System.DateTime), ByVal lastmodifiedby As System.String, ByVal lastmodifiedon As Nullable(Of System.DateTime), ByVal isverify As Nullable(Of System.Boolean), ByVal amount As Nullable(Of System.Decimal), ByVal returncharges As Nullable(Of System.Decimal))
        ' Assigns the private fields, not the properties, so setters overridden in a derived class
        ' do not run for these values during construction.
        Me._EcsTransactionId = ecstransactionid
        Me._EcsLotNumber = ecslotnumber
        Me._EcsMandateId = ecsmandateid
        Me._EcsScheduleId = ecsscheduleid
        Me._EcsTransactionDate = ecstransactiondate
        Me._PassFlag = passflag
        Me._TransactionType = transactiontype
        Me._EcsFlag = ecsflag
        Me._ChequeReturnReasonId = chequereturnreasonid
        Me._Remarks = remarks
        Me._EnteredBy = enteredby
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._IsVerify = isverify
        Me._Amount = amount
        Me._ReturnCharges = returncharges
    End Sub

#End Region

End Class
End Namespace
