' Holds one clearing transaction record as a plain data object: links to a lot, organisation
' element, account head, account, bank and branch, plus instrument details, an amount, three
' status flags and audit stamps. Every non-string field is Nullable, so an unset value stays
' Nothing instead of becoming zero, False or DateTime.MinValue. The class has no validation or
' logic. Values enter either all at once through the full constructor or one setter at a time, and
' the getters hand them back unchanged. No member reads another, so properties can be set in any
' order.
Imports System
Namespace Model
''' <summary>
''' Each property is Overridable, so a derived class can replace an accessor, but the constructors
''' write the backing fields directly and never run an overridden setter.
''' </summary>
Public Class cl_ClearingTransaction

    Private _ClearingTransactionId As System.Nullable(Of Int32)
    Private _ClearingLotId As System.Nullable(Of Int32)
    Private _OrgElementId As System.Nullable(Of Int32)
    Private _AccountHeadId As System.Nullable(Of Int32)
    Private _AccountId As System.Nullable(Of Int32)
    Private _BankListId As System.Nullable(Of Int32)
    Private _BranchListId As System.Nullable(Of Int32)
    Private _Remarks As String
    Private _InstrumentTypeId As System.Nullable(Of Int32)
    Private _InstrumentNumber As String
    ''' <summary>
    ''' Nothing here means no date was supplied, which stays distinct from a real DateTime.MinValue.
    ''' </summary>
    Private _InstrumentDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Decimal keeps base-10 values exact: 0.1 plus 0.2 gives exactly 0.3, which Double would not.
    ''' </summary>
    Private _Amount As System.Nullable(Of Decimal)
    ''' <summary>
    ''' These three flags are stored independently, and nothing stops IsCleared and IsReturned from
    ''' both being True at once.
    ''' </summary>
    Private _IsProcessed As System.Nullable(Of Boolean)
    Private _IsCleared As System.Nullable(Of Boolean)
    Private _IsReturned As System.Nullable(Of Boolean)
    ''' <summary>
    ''' Not tied to _IsReturned by any code, so a code can be present while the item is not marked
    ''' returned.
    ''' </summary>
    Private _ReturnReasonCode As System.Nullable(Of Int32)
    Private _EnteredBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' One user id covers three different actions, and the field does not record which one
    ''' happened; the status flags have to be read alongside it.
    ''' </summary>
    Private _ClearedOrReturnedOrRevertedBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' The audit fields hold only what callers pass in; no member stamps the current user or time.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Kept separately from _AccountId, and the class never derives one from the other, so they can
    ''' disagree.
    ''' </summary>
    Private _AccountNumberForDisplay As String

    ''' <summary>
    ''' Leaves every field Nothing, so an instance can be built empty and filled one property at a
    ''' time.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes 23 arguments positionally, in field order. The first seven are all Nullable(Of Int32),
    ''' so swapping two of them still compiles and silently stores ids in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal clearingtransactionid As System.Nullable(Of Int32), ByVal clearinglotid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal accountheadid As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal banklistid As System.Nullable(Of Int32), ByVal branchlistid As System.Nullable(Of Int32), ByVal remarks As String, ByVal instrumenttypeid As System.Nullable(Of Int32), ByVal instrumentnumber As String, ByVal instrumentdate As System.Nullable(Of DateTime), ByVal amount As System.Nullable(Of Decimal), ByVal isprocessed As System.Nullable(Of Boolean), ByVal iscleared As System.Nullable(Of Boolean), ByVal isreturned As System.Nullable(Of Boolean), ByVal returnreasoncode As System.Nullable(Of Int32), ByVal enteredby As System.Nullable(Of Int32), ByVal clearedorreturnedorrevertedby As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal accountnumberfordisplay As String)

        ' VB identifiers ignore case, and the parameter is the innermost scope, so each right-hand
        ' name here is the argument, not the property of the same name.
        _ClearingTransactionId = ClearingTransactionId
        _ClearingLotId = ClearingLotId
        _OrgElementId = OrgElementId
        _AccountHeadId = AccountHeadId
        _AccountId = AccountId
        _BankListId = BankListId
        _BranchListId = BranchListId
        ' Strings are kept as passed, so Nothing and an empty string remain different values.
        _Remarks = Remarks
        _InstrumentTypeId = InstrumentTypeId
        _InstrumentNumber = InstrumentNumber
        _InstrumentDate = InstrumentDate
        ' No sign or range check is made, so a negative amount or Nothing is stored as given.
        _Amount = Amount
        _IsProcessed = IsProcessed
        _IsCleared = IsCleared
        _IsReturned = IsReturned
        _ReturnReasonCode = ReturnReasonCode
        _EnteredBy = EnteredBy
        _ClearedOrReturnedOrRevertedBy = ClearedOrReturnedOrRevertedBy
        _CreatedBy = CreatedBy
        ' CreatedOn and LastModifiedOn are copied, not generated, so passing Nothing leaves them
        ' unset.
        _CreatedOn = CreatedOn
        _LastModifiedBy = LastModifiedBy
        _LastModifiedOn = LastModifiedOn
        ' The last argument fills the display string, completing a one-to-one copy of all 23
        ' fields.
        _AccountNumberForDisplay = AccountNumberForDisplay
    End Sub

    ''' <summary>
    ''' Every property follows this pattern: the getter returns the backing field and the setter
    ''' overwrites it, with no checks or change notification.
    ''' </summary>
    Public Overridable Property ClearingTransactionId() As System.Nullable(Of Int32)
        Get
            Return _ClearingTransactionId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ClearingTransactionId = value
        End Set
    End Property
    
    Public Overridable Property ClearingLotId() As System.Nullable(Of Int32)
        Get
            Return _ClearingLotId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ClearingLotId = value
        End Set
    End Property
    
    Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _OrgElementId = value
        End Set
    End Property
    
    Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _AccountHeadId = value
        End Set
    End Property
    
    Public Overridable Property AccountId() As System.Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property
    
    Public Overridable Property BankListId() As System.Nullable(Of Int32)
        Get
            Return _BankListId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _BankListId = value
        End Set
    End Property
    
    Public Overridable Property BranchListId() As System.Nullable(Of Int32)
        Get
            Return _BranchListId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _BranchListId = value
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
    
    Public Overridable Property InstrumentTypeId() As System.Nullable(Of Int32)
        Get
            Return _InstrumentTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _InstrumentTypeId = value
        End Set
    End Property
    
    Public Overridable Property InstrumentNumber() As String
        Get
            Return _InstrumentNumber
        End Get
        Set(ByVal value As String)
            _InstrumentNumber = value
        End Set
    End Property
    
    Public Overridable Property InstrumentDate() As System.Nullable(Of DateTime)
        Get
            Return _InstrumentDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _InstrumentDate = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading .Value on a Nothing amount throws InvalidOperationException, while GetValueOrDefault
    ''' turns Nothing into 0D.
    ''' </summary>
    Public Overridable Property Amount() As System.Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _Amount = value
        End Set
    End Property
    
    ''' <summary>
    ''' This flag has three states. In a VB If, a Nothing Boolean? behaves like False, so code must
    ''' test HasValue when "unknown" should differ from "not processed".
    ''' </summary>
    Public Overridable Property IsProcessed() As System.Nullable(Of Boolean)
        Get
            Return _IsProcessed
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsProcessed = value
        End Set
    End Property
    
    Public Overridable Property IsCleared() As System.Nullable(Of Boolean)
        Get
            Return _IsCleared
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsCleared = value
        End Set
    End Property
    
    Public Overridable Property IsReturned() As System.Nullable(Of Boolean)
        Get
            Return _IsReturned
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsReturned = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting this does not change IsReturned, and clearing IsReturned does not reset this code.
    ''' </summary>
    Public Overridable Property ReturnReasonCode() As System.Nullable(Of Int32)
        Get
            Return _ReturnReasonCode
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ReturnReasonCode = value
        End Set
    End Property
    
    Public Overridable Property EnteredBy() As System.Nullable(Of Int32)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _EnteredBy = value
        End Set
    End Property
    
    ''' <summary>
    ''' Overwritten on each set, so only the latest user is kept, whichever action it was.
    ''' </summary>
    Public Overridable Property ClearedOrReturnedOrRevertedBy() As System.Nullable(Of Int32)
        Get
            Return _ClearedOrReturnedOrRevertedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ClearedOrReturnedOrRevertedBy = value
        End Set
    End Property
    
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    
    ''' <summary>
    ''' DateTime values keep whatever Kind the caller supplied; no conversion to local time or UTC
    ''' happens here.
    ''' </summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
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
    
    ''' <summary>
    ''' Any string is accepted, including Nothing.
    ''' </summary>
    Public Overridable Property AccountNumberForDisplay() As String
        Get
            Return _AccountNumberForDisplay
        End Get
        Set(ByVal value As String)
            _AccountNumberForDisplay = value
        End Set
    End Property
    
End Class
End Namespace
