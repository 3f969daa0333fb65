' Holds one ledger record as a set of nullable values behind plain get/set properties, with no
' validation, computed values or shared state, so any rules about which values must be present
' belong to the code that fills or saves it.
Namespace Model

  Public Class x_UnappliedLedger

    ''' <summary>
    ''' Each field is Nullable or a String reference, so Nothing means "not supplied" and is
    ''' distinct from 0 or an empty date.
    ''' </summary>
    Private _UnappliedLedgerId As Integer?
    Private _AccountId As Integer?
    Private _UnAppliedDescriptionId As Integer?

    Private _TransactionDate As DateTime?
    ''' <summary>
    ''' A nullable Boolean has three states (True, False, Nothing), so callers testing it must
    ''' handle the Nothing case separately.
    ''' </summary>
    Private _TransactionType As Boolean?
    Private _TransactionAmount As Decimal?
    Private _Remarks As String

    ''' <summary>
    ''' Nothing in this class sets the creation or modification fields; the caller must fill them,
    ''' or they stay Nothing.
    ''' </summary>
    Private _AccountHeadId As Integer?
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?
    Private _OrgElementId As Integer?

    ''' <summary>
    ''' Leaves every field Nothing, so an object can be built empty and filled property by property.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional and several share the type Nullable(Of Int32), so swapping two of
    ''' them, such as accountid and accountheadid, still compiles but stores each value in the wrong
    ''' field.
    ''' </summary>
    Public Sub New(ByVal unappliedledgerid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal unapplieddescriptionid As Nullable(Of Int32), ByVal transactiondate As Nullable(Of DateTime), ByVal transactiontype As Nullable(Of Boolean), ByVal transactionamount As Nullable(Of Decimal), ByVal remarks As String, ByVal accountheadid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Int32))
      ' The constructor writes the backing fields directly, so a subclass that overrides a setter
      ' does not see these values pass through its override.
      _UnappliedLedgerId = unappliedledgerid
      _AccountId = accountid
      _UnAppliedDescriptionId = unapplieddescriptionid
      _TransactionDate = transactiondate
      _TransactionType = transactiontype
      _TransactionAmount = transactionamount
      _Remarks = remarks
      _AccountHeadId = accountheadid
      _CreatedBy = createdby
      _CreatedOn = createdon
      _LastModifiedBy = lastmodifiedby
      _LastModifiedOn = lastmodifiedon
      _OrgElementId = orgelementid
    End Sub

    ''' <summary>
    ''' Each property is Overridable and each base getter returns its field unchanged.
    ''' </summary>
    Public Overridable Property UnappliedLedgerId() As Nullable(Of Int32)
      Get
        Return _UnappliedLedgerId
      End Get
      Set(ByVal value As Nullable(Of Int32))
        ' Stores the value as given, with no range or uniqueness check.
        _UnappliedLedgerId = value
      End Set
    End Property

    Public Overridable Property AccountId() As Nullable(Of Int32)
      Get
        Return _AccountId
      End Get
      Set(ByVal value As Nullable(Of Int32))
        _AccountId = value
      End Set
    End Property

    Public Overridable Property UnAppliedDescriptionId() As Nullable(Of Int32)
      Get
        Return _UnAppliedDescriptionId
      End Get
      Set(ByVal value As Nullable(Of Int32))
        _UnAppliedDescriptionId = value
      End Set
    End Property

    Public Overridable Property TransactionDate() As Nullable(Of DateTime)
      Get
        Return _TransactionDate
      End Get
      Set(ByVal value As Nullable(Of DateTime))
        _TransactionDate = value
      End Set
    End Property

    Public Overridable Property TransactionType() As Nullable(Of Boolean)
      Get
        Return _TransactionType
      End Get
      Set(ByVal value As Nullable(Of Boolean))
        _TransactionType = value
      End Set
    End Property

    Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
      Get
        Return _TransactionAmount
      End Get
      Set(ByVal value As Nullable(Of Decimal))
        ' No rounding or sign check is applied, so negative or high-precision amounts are kept
        ' exactly as set.
        _TransactionAmount = value
      End Set
    End Property

    Public Overridable Property Remarks() As String
      Get
        Return _Remarks
      End Get
      Set(ByVal value As String)
        ' Nothing and an empty string are stored as given and stay distinct.
        _Remarks = value
      End Set
    End Property

    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
      Get
        Return _AccountHeadId
      End Get
      Set(ByVal value As Nullable(Of Int32))
        _AccountHeadId = value
      End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Int32)
      Get
        Return _CreatedBy
      End Get
      Set(ByVal value As Nullable(Of Int32))
        _CreatedBy = value
      End Set
    End Property

    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
      Get
        Return _CreatedOn
      End Get
      Set(ByVal value As Nullable(Of DateTime))
        _CreatedOn = value
      End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
      Get
        Return _LastModifiedBy
      End Get
      Set(ByVal value As Nullable(Of Int32))
        _LastModifiedBy = value
      End Set
    End Property

    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
      Get
        Return _LastModifiedOn
      End Get
      Set(ByVal value As Nullable(Of DateTime))
        _LastModifiedOn = value
      End Set
    End Property

    Public Overridable Property OrgElementId() As Nullable(Of Int32)
      Get
        Return _OrgElementId
      End Get
      Set(ByVal value As Nullable(Of Int32))
        ' As with every setter here, writing the field raises no notification, so other objects
        ' are not told of the change.
        _OrgElementId = value
      End Set
    End Property


  End Class

End Namespace
