' Holds one clearing lot record as a plain mutable object of eleven nullable values. Each value
' sits in a private backing field and is read or written through an Overridable property that adds
' no checks or logic. Values come in either all at once through the eleven-argument constructor or
' one at a time through the setters after the empty constructor. Because every field is Nullable,
' a value never assigned reads back as Nothing rather than zero, a minimum date or False.
Namespace Model
Public Class cl_ClearingLot
    ''' <summary>
    ''' Leaves every field as Nothing, so an object filled only through setters keeps Nothing for
    ''' anything it skips.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are positional and several share a type, for example createdby and lastmodifiedby
    ''' are both Int32?, so swapping two of them still compiles; none is validated and any may be
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal clearinglotid As Nullable(Of Int32), ByVal lotcreationdate As Nullable(Of DateTime), ByVal lotcreditdate As Nullable(Of DateTime), ByVal clearingtype As Nullable(Of Int32), ByVal enteredby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal isprocessed As Nullable(Of Boolean), ByVal isinward As Nullable(Of Boolean))
        _ClearingLotId = clearinglotid
        _LotCreationdate = lotcreationdate
        _LotCreditDate = lotcreditdate
        _ClearingType = clearingtype
        _EnteredBy = enteredby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _IsProcessed = isprocessed
        _IsInward = isinward
    End Sub
    ''' <summary>
    ''' Overridable lets a subclass replace any accessor, but the constructor above writes the
    ''' backing fields directly, so such overrides do not run during construction.
    ''' </summary>
    Public Overridable Property ClearingLotId() As Nullable(Of Int32)
        Get
            Return _ClearingLotId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ClearingLotId = value
        End Set
    End Property
    Private _ClearingLotId As Nullable(Of Int32)
    Public Overridable Property LotCreationdate() As Nullable(Of DateTime)
        Get
            Return _LotCreationdate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LotCreationdate = value
        End Set
    End Property
    Private _LotCreationdate As Nullable(Of DateTime)
    Public Overridable Property LotCreditDate() As Nullable(Of DateTime)
        Get
            Return _LotCreditDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LotCreditDate = value
        End Set
    End Property
    Private _LotCreditDate As Nullable(Of DateTime)
    Public Overridable Property ClearingType() As Nullable(Of Int32)
        Get
            Return _ClearingType
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ClearingType = value
        End Set
    End Property
    Private _ClearingType As Nullable(Of Int32)
    Public Overridable Property EnteredBy() As Nullable(Of Int32)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _EnteredBy = value
        End Set
    End Property
    Private _EnteredBy As Nullable(Of Int32)
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' CreatedOn and LastModifiedOn are only stored here; nothing in this class sets them to the
    ''' current time or keeps them in order.
    ''' </summary>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Int32)
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' IsProcessed is three-state: True, False, or Nothing when never set, so callers must handle
    ''' Nothing, for example GetValueOrDefault turns Nothing into False.
    ''' </summary>
    Public Overridable Property IsProcessed() As Nullable(Of Boolean)
        Get
            Return _IsProcessed
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsProcessed = value
        End Set
    End Property
    Private _IsProcessed As Nullable(Of Boolean)
    ''' <summary>
    ''' IsInward is three-state in the same way as IsProcessed.
    ''' </summary>
    Public Overridable Property IsInward() As Nullable(Of Boolean)
        Get
            Return _IsInward
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsInward = value
        End Set
    End Property
    Private _IsInward As Nullable(Of Boolean)

End Class
End Namespace
