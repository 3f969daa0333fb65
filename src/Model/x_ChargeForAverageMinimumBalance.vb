' Holds one record of twelve values, each either Nullable or a String, so any of them can stay
' unset as Nothing. The parameterless constructor leaves every field Nothing, while the full
' constructor assigns all twelve in declaration order. Each property reads and writes its backing
' field directly, with no validation or derived values. Each property is Overridable, so a
' subclass can replace its getter or setter. Instances share no state and need no particular call
' order.
Option Strict On

Imports System
 
Namespace Model
	Public Class x_ChargeForAverageMinimumBalance
	
		#Region "Private Variables"

		''' <summary>
		''' Backing fields are Nullable so an unset value stays distinct from zero, False or the
		''' minimum DateTime; for example a Balance of Nothing differs from a Balance of 0D.
		''' </summary>
		Private _ChargeForAverageMinimumBalanceId As Nullable(Of Int32)

		Private _ChargeForAverageMinimumBalanceHistoryId As Nullable(Of Int32)

		Private _AccountId As Nullable(Of Int32)

		Private _Balance As Nullable(Of Decimal)

		Private _LedgerId As Nullable(Of Int32)

		Private _IsCloseAccountIfZeroBalance As Nullable(Of Boolean)

		Private _Posted As Nullable(Of Boolean)

		''' <summary>
		''' String is a reference type, so it can hold Nothing without a Nullable wrapper.
		''' </summary>
		Private _Remarks As [String]

		Private _CreatedBy As Nullable(Of Int32)

		Private _CreatedOn As Nullable(Of DateTime)

		Private _LastModifiedBy As Nullable(Of Int32)

		Private _LastModifiedOn As Nullable(Of DateTime)

		#End Region

		#Region "Constructors"

		''' <summary>
		''' Leaves all twelve fields Nothing; values can then be set one at a time through the
		''' properties.
		''' </summary>
		Public Sub New()

		End Sub

		''' <summary>
		''' Arguments are positional and many share a type, so swapping two Int32 arguments such as
		''' accountid and ledgerid still compiles under Option Strict but stores them in the wrong
		''' fields.
		''' </summary>
		Public Sub New(chargeforaverageminimumbalanceid As Nullable(Of Int32), chargeforaverageminimumbalancehistoryid As Nullable(Of Int32), accountid As Nullable(Of Int32), balance As Nullable(Of Decimal), ledgerid As Nullable(Of Int32), iscloseaccountifzerobalance As Nullable(Of Boolean), posted As Nullable(Of Boolean), remarks As [String], createdby As Nullable(Of Int32), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Int32), lastmodifiedon As Nullable(Of DateTime))
			_ChargeForAverageMinimumBalanceId = chargeforaverageminimumbalanceid
			_ChargeForAverageMinimumBalanceHistoryId = chargeforaverageminimumbalancehistoryid
			_AccountId = accountid
			_Balance = balance
			_LedgerId = ledgerid
			_IsCloseAccountIfZeroBalance = iscloseaccountifzerobalance
			_Posted = posted
			_Remarks = remarks
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		#End Region

		 #Region "Public Properties"
		
		Public Overridable Property ChargeForAverageMinimumBalanceId() As Nullable(Of Int32)
			Get
				Return _ChargeForAverageMinimumBalanceId
			End Get
			Set
				 _ChargeForAverageMinimumBalanceId = value
			End Set
		End Property

		Public Overridable Property ChargeForAverageMinimumBalanceHistoryId() As Nullable(Of Int32)
			Get
				Return _ChargeForAverageMinimumBalanceHistoryId
			End Get
			Set
				 _ChargeForAverageMinimumBalanceHistoryId = value
			End Set
		End Property

		Public Overridable Property AccountId() As Nullable(Of Int32)
			Get
				Return _AccountId
			End Get
			Set
				 _AccountId = value
			End Set
		End Property

		''' <summary>
		''' Decimal keeps exact decimal fractions, so a value such as 0.10 is stored without binary
		''' rounding.
		''' </summary>
		Public Overridable Property Balance() As Nullable(Of Decimal)
			Get
				Return _Balance
			End Get
			Set
				 _Balance = value
			End Set
		End Property

		Public Overridable Property LedgerId() As Nullable(Of Int32)
			Get
				Return _LedgerId
			End Get
			Set
				 _LedgerId = value
			End Set
		End Property

		''' <summary>
		''' This value has three states; in an If test, Nothing behaves like False, so HasValue must
		''' be checked when unset has to differ from False.
		''' </summary>
		Public Overridable Property IsCloseAccountIfZeroBalance() As Nullable(Of Boolean)
			Get
				Return _IsCloseAccountIfZeroBalance
			End Get
			Set
				 _IsCloseAccountIfZeroBalance = value
			End Set
		End Property

		Public Overridable Property Posted() As Nullable(Of Boolean)
			Get
				Return _Posted
			End Get
			Set
				 _Posted = value
			End Set
		End Property

		Public Overridable Property Remarks() As [String]
			Get
				Return _Remarks
			End Get
			Set
				 _Remarks = value
			End Set
		End Property

		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set
				 _CreatedBy = value
			End Set
		End Property

		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set
				 _CreatedOn = value
			End Set
		End Property

		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set
				 _LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Stored exactly as given; setting other properties does not update it.
		''' </summary>
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set
				 _LastModifiedOn = value
			End Set
		End Property
		
		#End Region
	End Class
End Namespace
