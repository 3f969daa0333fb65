' Holds one stop-payment record and its later release as a mutable set of values, with no logic of
' its own. Data enters through the thirteen-argument constructor or the property setters and
' leaves through the getters; nothing is checked, defaulted or derived on the way. Every integer
' and date field is Nullable, so a missing value stays Nothing rather than becoming 0 or
' DateTime.MinValue, and both remarks strings may be Nothing too. No order is enforced between
' stop and release fields: a release date with no stop date, or one earlier than it, is accepted.
Imports System

Namespace Model
    Public Class x_PayOrderStopPayment
        ''' <summary>
        ''' Nothing in this class generates the identifier; it stays Nothing until a caller supplies
        ''' one.
        ''' </summary>
        Private _PayOrderStopPaymentId As Nullable(Of Integer)
        Private _DemandDraftPayOrderInstrumentId As Nullable(Of Integer)
        ''' <summary>
        ''' The stop and release dates are independent; test HasValue on each rather than assuming
        ''' one implies the other.
        ''' </summary>
        Private _StopPaymentDate As Nullable(Of DateTime)
        Private _StopPaymentRemarks As String
        Private _StopPaymentPassedBy As Nullable(Of Integer)
        Private _ReleasePaymentDate As Nullable(Of DateTime)
        Private _ReleasePaymentRemarks As String
        ''' <summary>
        ''' This and PaymentReleasePassedBy are separate Integer? fields with no cross-check, so
        ''' they may hold equal, different or missing values.
        ''' </summary>
        Private _PaymentReleasedBy As Nullable(Of Integer)
        Private _PaymentReleasePassedBy As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)


        ''' <summary>
        ''' An object built this way returns Nothing from every getter until a setter runs.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are positional, and several neighbours share the type Integer? or DateTime?.
        ''' Swapping two of them, such as paymentreleasedby and paymentreleasepassedby, still
        ''' compiles and silently stores the wrong values. Keep the call order matched to this list,
        ''' or use named arguments.
        ''' </summary>
        Public Sub New(payorderstoppaymentid As Nullable(Of Integer),
                       demanddraftpayorderinstrumentid As Nullable(Of Integer),
                       stoppaymentdate As Nullable(Of DateTime),
                       stoppaymentremarks As String,
                       stoppaymentpassedby As Nullable(Of Integer),
                       releasepaymentdate As Nullable(Of DateTime),
                       releasepaymentremarks As String,
                       paymentreleasedby As Nullable(Of Integer),
                       paymentreleasepassedby As Nullable(Of Integer),
                       createdby As Nullable(Of Integer),
                       createdon As Nullable(Of DateTime),
                       lastmodifiedby As Nullable(Of Integer),
                       lastmodifiedon As Nullable(Of DateTime))

            ' The constructor writes the backing fields directly and does not go through the
            ' properties. An overridden setter in a derived class therefore does not run for
            ' constructor values.
            _PayOrderStopPaymentId = payorderstoppaymentid
            _DemandDraftPayOrderInstrumentId = demanddraftpayorderinstrumentid
            _StopPaymentDate = stoppaymentdate
            _StopPaymentRemarks = stoppaymentremarks
            _StopPaymentPassedBy = stoppaymentpassedby
            _ReleasePaymentDate = releasepaymentdate
            _ReleasePaymentRemarks = releasepaymentremarks
            _PaymentReleasedBy = paymentreleasedby
            _PaymentReleasePassedBy = paymentreleasepassedby
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Each property is Overridable. Because the fields are private, an override that does not
        ''' call MyBase reads or writes its own state, and its value can diverge from what the
        ''' constructor stored.
        ''' </summary>
        Public Overridable Property PayOrderStopPaymentId() As Nullable(Of Integer)
            Get
                Return _PayOrderStopPaymentId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PayOrderStopPaymentId = value
            End Set
        End Property

        Public Overridable Property DemandDraftPayOrderInstrumentId() As Nullable(Of Integer)
            Get
                Return _DemandDraftPayOrderInstrumentId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _DemandDraftPayOrderInstrumentId = value
            End Set
        End Property

        Public Overridable Property StopPaymentDate() As Nullable(Of DateTime)
            Get
                Return _StopPaymentDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _StopPaymentDate = value
            End Set
        End Property

        ''' <summary>
        ''' Remarks are stored exactly as given, with no trimming or length limit, and Nothing stays
        ''' distinct from an empty string.
        ''' </summary>
        Public Overridable Property StopPaymentRemarks() As String
            Get
                Return _StopPaymentRemarks
            End Get
            Set(ByVal value As String)
                _StopPaymentRemarks = value
            End Set
        End Property

        Public Overridable Property StopPaymentPassedBy() As Nullable(Of Integer)
            Get
                Return _StopPaymentPassedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _StopPaymentPassedBy = value
            End Set
        End Property

        Public Overridable Property ReleasePaymentDate() As Nullable(Of DateTime)
            Get
                Return _ReleasePaymentDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ReleasePaymentDate = value
            End Set
        End Property

        Public Overridable Property ReleasePaymentRemarks() As String
            Get
                Return _ReleasePaymentRemarks
            End Get
            Set(ByVal value As String)
                _ReleasePaymentRemarks = value
            End Set
        End Property

        Public Overridable Property PaymentReleasedBy() As Nullable(Of Integer)
            Get
                Return _PaymentReleasedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PaymentReleasedBy = value
            End Set
        End Property

        Public Overridable Property PaymentReleasePassedBy() As Nullable(Of Integer)
            Get
                Return _PaymentReleasePassedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PaymentReleasePassedBy = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Audit values are not stamped automatically; the caller sets them, and any DateTime Kind
        ''' is kept as passed in.
        ''' </summary>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other audit fields, this keeps whatever the caller last assigned, even if that
        ''' is earlier than CreatedOn.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
