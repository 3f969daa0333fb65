' Holds one record of fourteen optional values, filled either all at once through the
' fourteen-argument constructor or one at a time through the properties; each property reads or
' writes its own backing field directly, with no checks, conversions or derived values.
Namespace Model
Public Class x_Litigation
    Inherits AdEntity


#Region " Class Member Declarations "
    ''' <summary>
    ''' In this single VB declaration each name takes the type written after its group: seven
    ''' Nullable(Of Int32), three String, one Nullable(Of Decimal) and three Nullable(Of DateTime).
    ''' Until assigned, the nullable fields have HasValue False and the strings are Nothing rather
    ''' than empty.
    ''' </summary>
    Private _CaseSuitId, _PmiEdlDetailId, _AccountId, _CourtId, _ClosedBy, _CreatedBy, _LastModifiedBy As Nullable(Of Int32), _PartyName, _Remarks, _ClosureRemarks As String, _Amount As Nullable(Of Decimal), _ClosedOn, _CreatedOn, _LastModifiedOn As Nullable(Of DateTime)
#End Region

    ''' <summary>
    ''' Leaves every field unset, so a caller can build the object first and assign properties
    ''' afterwards.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The parameter order differs from the field declaration order, because partyname and remarks
    ''' sit between accountid and courtid, so positional callers must follow this signature. For
    ''' example, New(1, 2, 3, "A", Nothing, 5, ...) gives PartyName "A", Remarks Nothing and CourtId
    ''' 5. Each argument is stored as given, and a Nothing argument leaves its field unset.
    ''' </summary>
    Public Sub New(ByVal casesuitid As Nullable(Of Int32), ByVal pmiedldetailid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal partyname As String, ByVal remarks As String, ByVal courtid As Nullable(Of Int32), ByVal amount As Nullable(Of Decimal), ByVal closedon As Nullable(Of DateTime), ByVal closureremarks As String, ByVal closedby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _CaseSuitId = casesuitid
        _PmiEdlDetailId = pmiedldetailid
        _AccountId = accountid
        _PartyName = partyname
        _Remarks = remarks
        _CourtId = courtid
        _Amount = amount
        _ClosedOn = closedon
        _ClosureRemarks = closureremarks
        _ClosedBy = closedby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#Region " Public Properties "
    ''' <summary>
    ''' Every property is Overridable, so a derived class may replace the plain get and set shown
    ''' here.
    ''' </summary>
    Public Overridable Property CaseSuitId() As Nullable(Of Int32)
        Get
            Return _CaseSuitId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CaseSuitId = Value
        End Set
    End Property
    Public Overridable Property PmiEdlDetailId() As Nullable(Of Int32)
        Get
            Return _PmiEdlDetailId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _PmiEdlDetailId = Value
        End Set
    End Property
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AccountId = Value
        End Set
    End Property
    Public Overridable Property PartyName() As String
        Get
            Return _PartyName
        End Get
        Set(ByVal Value As String)
            _PartyName = Value
        End Set
    End Property
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property
    Public Overridable Property CourtId() As Nullable(Of Int32)
        Get
            Return _CourtId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CourtId = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here means no amount was given, which is distinct from an amount of 0D.
    ''' </summary>
    Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Amount = Value
        End Set
    End Property
    ''' <summary>
    ''' ClosedOn, ClosureRemarks and ClosedBy are stored independently, so a record can hold a
    ''' closing date while ClosedBy is still Nothing.
    ''' </summary>
    Public Overridable Property ClosedOn() As Nullable(Of DateTime)
        Get
            Return _ClosedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _ClosedOn = Value
        End Set
    End Property
    Public Overridable Property ClosureRemarks() As String
        Get
            Return _ClosureRemarks
        End Get
        Set(ByVal Value As String)
            _ClosureRemarks = Value
        End Set
    End Property
    Public Overridable Property ClosedBy() As Nullable(Of Int32)
        Get
            Return _ClosedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _ClosedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' The class never fills the created and last-modified values itself; whatever the caller
    ''' assigns is kept as is.
    ''' </summary>
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
#End Region

End Class
End Namespace
