' Holds one demand draft or pay order instrument record as plain in-memory data, with no behaviour
' of its own. Fourteen private nullable fields each sit behind a matching Overridable property
' that reads or writes the field directly, with no validation and no link between fields. An
' instance is either built empty and then filled through the properties, or filled all at once by
' the full constructor. Since every field is nullable, Nothing stands for a value that was never
' set, apart from False or zero.
Namespace Model
Public Class x_DemandDraftPayOrderInstrument
#Region " Private Member "

    ''' <summary>
    ''' Every field starts as Nothing and is only changed through the constructor or its property
    ''' setter, so reading an unset flag gives Nothing rather than False.
    ''' </summary>
    Private _DemandDraftPayOrderInstrumentId As Nullable(Of Int32)
    Private _AccountHeadId As Nullable(Of Int32)
    Private _IsDDSeries As Nullable(Of Boolean)
    Private _InstrumentNumber As Nullable(Of Int32)
    Private _IsUsed As Nullable(Of Boolean)
    Private _IsReconciled As Nullable(Of Boolean)
    Private _IsDiscarded As Nullable(Of Boolean)
    Private _IsPrinted As Nullable(Of Boolean)
    Private _IsStopPayment As Nullable(Of Boolean)
    Private _ReconciledDate As Nullable(Of DateTime)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region
    ''' <summary>
    ''' Leaves all fourteen fields as Nothing, so callers that use this constructor must set
    ''' whatever they need through the properties afterwards.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies each argument into its field by position, in the same order the fields are declared.
    ''' Several neighbouring parameters share a type (six Boolean flags after the instrument number,
    ''' and the Int32 ids), so passing two of them in the wrong order still compiles and silently
    ''' stores swapped values.
    ''' </summary>
    Public Sub New(ByVal demanddraftpayorderinstrumentid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal isddseries As Nullable(Of Boolean), ByVal instrumentnumber As Nullable(Of Int32), ByVal isused As Nullable(Of Boolean), ByVal isreconciled As Nullable(Of Boolean), ByVal isdiscarded As Nullable(Of Boolean), ByVal isprinted As Nullable(Of Boolean), ByVal isstoppayment As Nullable(Of Boolean), ByVal reconcileddate As Nullable(Of DateTime), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

        Me._DemandDraftPayOrderInstrumentId = demanddraftpayorderinstrumentid
        Me._AccountHeadId = accountheadid
        Me._IsDDSeries = isddseries
        Me._InstrumentNumber = instrumentnumber
        Me._IsUsed = isused
        Me._IsReconciled = isreconciled
        Me._IsDiscarded = isdiscarded
        Me._IsPrinted = isprinted
        Me._IsStopPayment = isstoppayment
        Me._ReconciledDate = reconcileddate
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon

    End Sub
#Region " Public Property "
    ''' <summary>
    ''' Each property below is a bare pass-through to its field; being Overridable, a derived class
    ''' can replace the getter or setter without this class knowing.
    ''' </summary>
    Public Overridable Property DemandDraftPayOrderInstrumentId() As Nullable(Of Int32)

        Get
            Return Me._DemandDraftPayOrderInstrumentId
        End Get
        Set(ByVal Value As Nullable(Of Int32))

            Me._DemandDraftPayOrderInstrumentId = Value
        End Set
    End Property

    Public Overridable Property AccountHeadId() As Nullable(Of Int32)

        Get
            Return Me._AccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Int32))

            Me._AccountHeadId = Value
        End Set
    End Property

    ''' <summary>
    ''' Has three states, True, False and Nothing, and code testing it should handle Nothing before
    ''' treating it as a Boolean.
    ''' </summary>
    Public Overridable Property IsDDSeries() As Nullable(Of Boolean)

        Get
            Return Me._IsDDSeries
        End Get
        Set(ByVal Value As Nullable(Of Boolean))

            Me._IsDDSeries = Value
        End Set
    End Property

    Public Overridable Property InstrumentNumber() As Nullable(Of Int32)

        Get
            Return Me._InstrumentNumber
        End Get
        Set(ByVal Value As Nullable(Of Int32))

            Me._InstrumentNumber = Value
        End Set
    End Property

    Public Overridable Property IsUsed() As Nullable(Of Boolean)

        Get
            Return Me._IsUsed
        End Get
        Set(ByVal Value As Nullable(Of Boolean))

            Me._IsUsed = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here keeps this flag consistent with ReconciledDate; setting one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Overridable Property IsReconciled() As Nullable(Of Boolean)

        Get
            Return Me._IsReconciled
        End Get
        Set(ByVal Value As Nullable(Of Boolean))

            Me._IsReconciled = Value
        End Set
    End Property

    Public Overridable Property IsDiscarded() As Nullable(Of Boolean)

        Get
            Return Me._IsDiscarded
        End Get
        Set(ByVal Value As Nullable(Of Boolean))

            Me._IsDiscarded = Value
        End Set
    End Property

    Public Overridable Property IsPrinted() As Nullable(Of Boolean)

        Get
            Return Me._IsPrinted
        End Get
        Set(ByVal Value As Nullable(Of Boolean))

            Me._IsPrinted = Value
        End Set
    End Property

    ''' <summary>
    ''' Set independently of IsUsed, IsDiscarded and IsPrinted, so any combination of these flags
    ''' can be stored.
    ''' </summary>
    Public Overridable Property IsStopPayment() As Nullable(Of Boolean)

        Get
            Return Me._IsStopPayment
        End Get
        Set(ByVal Value As Nullable(Of Boolean))

            Me._IsStopPayment = Value
        End Set
    End Property

    ''' <summary>
    ''' May hold a date while IsReconciled is False or Nothing, and the reverse, because neither
    ''' setter checks the other.
    ''' </summary>
    Public Overridable Property ReconciledDate() As Nullable(Of DateTime)

        Get
            Return Me._ReconciledDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))

            Me._ReconciledDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The audit fields are never filled automatically; CreatedBy, CreatedOn, LastModifiedBy and
    ''' LastModifiedOn keep whatever the caller last assigned.
    ''' </summary>
    Public Overridable Property CreatedBy() As Nullable(Of Int32)

        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))

            Me._CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() As Nullable(Of DateTime)

        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))

            Me._CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)

        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))

            Me._LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning other properties does not update this timestamp, so it changes only when set here
    ''' or through the constructor.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)

        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))

            Me._LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
