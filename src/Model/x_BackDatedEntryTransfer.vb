' Holds one back-dated transfer record: a transaction date and amount, a debit side and a credit
' side each named by an account head id and an account id, free-text remarks, who passed it, and
' creation and last-modification stamps. The class does no validation or computation. Callers
' either fill every value through the full constructor or start empty and set properties one at a
' time. Each property is a plain get/set over its own backing field, and all are Overridable, so a
' derived type can replace any accessor.
Namespace Model
Public Class x_BackDatedEntryTransfer

#Region " Constructors "

	''' <summary>
	''' Leaves every field Nothing, so each nullable property reports HasValue False until a caller
	''' assigns it.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Stores each argument exactly as given, with no range, sign or debit-versus-credit
	''' comparison; passing Nothing for a parameter leaves that field empty.
	''' </summary>
	Public Sub New(ByVal backdatedentrytransferid As Global.System.Nullable(Of Integer), ByVal transactiondate As Global.System.Nullable(Of Date), ByVal transactionamount As Global.System.Nullable(Of Decimal), ByVal debitaccountheadid As Global.System.Nullable(Of Integer), ByVal debitaccountid As Global.System.Nullable(Of Integer), ByVal creditaccountheadid As Global.System.Nullable(Of Integer), ByVal creditaccountid As Global.System.Nullable(Of Integer), ByVal remarks As String, ByVal passedby As Global.System.Nullable(Of Integer), ByVal createdby As Global.System.Nullable(Of Integer), ByVal createdon As Global.System.Nullable(Of Date), ByVal lastmodifiedby As Global.System.Nullable(Of Integer), ByVal lastmodifiedon As Global.System.Nullable(Of Date))
		' Assigns backing fields directly rather than through the properties, so an overriding
		' setter in a derived class is not run during construction.
		Me._BackDatedEntryTransferId = backdatedentrytransferid
		Me._TransactionDate = transactiondate
		Me._TransactionAmount = transactionamount
		Me._DebitAccountHeadId = debitaccountheadid
		Me._DebitAccountId = debitaccountid
		Me._CreditAccountHeadId = creditaccountheadid
		Me._CreditAccountId = creditaccountid
		Me._Remarks = remarks
		Me._PassedBy = passedby
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region " Properties "

	''' <summary>
	''' Nullable, so an instance can exist and be passed around before it carries an id.
	''' </summary>
	Private _BackDatedEntryTransferId As Global.System.Nullable(Of Integer)
	Public Overridable Property BackDatedEntryTransferId() As Global.System.Nullable(Of Integer)
		Get
			Return Me._BackDatedEntryTransferId
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._BackDatedEntryTransferId = value
		End Set
	End Property

	Private _TransactionDate As Global.System.Nullable(Of Date)
	Public Overridable Property TransactionDate() As Global.System.Nullable(Of Date)
		Get
			Return Me._TransactionDate
		End Get
		Set(ByVal value As Global.System.Nullable(Of Date))
			Me._TransactionDate = value
		End Set
	End Property

	''' <summary>
	''' Decimal keeps amounts free of binary floating-point rounding, so a value such as 0.1 is
	''' stored exactly.
	''' </summary>
	Private _TransactionAmount As Global.System.Nullable(Of Decimal)
	Public Overridable Property TransactionAmount() As Global.System.Nullable(Of Decimal)
		Get
			Return Me._TransactionAmount
		End Get
		Set(ByVal value As Global.System.Nullable(Of Decimal))
			Me._TransactionAmount = value
		End Set
	End Property

	''' <summary>
	''' The debit side is described by this head id together with DebitAccountId below; the two are
	''' set independently and are not checked against each other.
	''' </summary>
	Private _DebitAccountHeadId As Global.System.Nullable(Of Integer)
	Public Overridable Property DebitAccountHeadId() As Global.System.Nullable(Of Integer)
		Get
			Return Me._DebitAccountHeadId
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._DebitAccountHeadId = value
		End Set
	End Property

	Private _DebitAccountId As Global.System.Nullable(Of Integer)
	Public Overridable Property DebitAccountId() As Global.System.Nullable(Of Integer)
		Get
			Return Me._DebitAccountId
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._DebitAccountId = value
		End Set
	End Property

	''' <summary>
	''' Mirrors the debit pair for the credit side, with the same independent setting and no
	''' cross-check.
	''' </summary>
	Private _CreditAccountHeadId As Global.System.Nullable(Of Integer)
	Public Overridable Property CreditAccountHeadId() As Global.System.Nullable(Of Integer)
		Get
			Return Me._CreditAccountHeadId
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._CreditAccountHeadId = value
		End Set
	End Property

	Private _CreditAccountId As Global.System.Nullable(Of Integer)
	Public Overridable Property CreditAccountId() As Global.System.Nullable(Of Integer)
		Get
			Return Me._CreditAccountId
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._CreditAccountId = value
		End Set
	End Property

	''' <summary>
	''' A String, so it can hold Nothing or an empty string, and the two stay distinct.
	''' </summary>
	Private _Remarks As String
	Public Overridable Property Remarks() As String
		Get
			Return Me._Remarks
		End Get
		Set(ByVal value As String)
			Me._Remarks = value
		End Set
	End Property

	''' <summary>
	''' Kept separate from CreatedBy, so the person who passed the entry can differ from its
	''' creator.
	''' </summary>
	Private _PassedBy As Global.System.Nullable(Of Integer)
	Public Overridable Property PassedBy() As Global.System.Nullable(Of Integer)
		Get
			Return Me._PassedBy
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._PassedBy = value
		End Set
	End Property

	Private _CreatedBy As Global.System.Nullable(Of Integer)
	Public Overridable Property CreatedBy() As Global.System.Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' No code here fills this stamp; it holds only what a caller or the full constructor supplies.
	''' </summary>
	Private _CreatedOn As Global.System.Nullable(Of Date)
	Public Overridable Property CreatedOn() As Global.System.Nullable(Of Date)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Global.System.Nullable(Of Date))
			Me._CreatedOn = value
		End Set
	End Property

	Private _LastModifiedBy As Global.System.Nullable(Of Integer)
	Public Overridable Property LastModifiedBy() As Global.System.Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As Global.System.Nullable(Of Integer))
			Me._LastModifiedBy = value
		End Set
	End Property

	Private _LastModifiedOn As Global.System.Nullable(Of Date)
	''' <summary>
	''' Changing other properties does not touch this value or LastModifiedBy; callers must update
	''' both themselves.
	''' </summary>
	Public Overridable Property LastModifiedOn() As Global.System.Nullable(Of Date)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Global.System.Nullable(Of Date))
			Me._LastModifiedOn = value
		End Set
	End Property

#End Region
 
End Class
End Namespace
