' Holds one schedule record as a plain set of nullable fields, with no logic of its own. Callers
' fill it either field by field through the default constructor and the property setters, or all
' at once through the positional constructor. Every property reads and writes its backing field
' directly, so no validation, defaulting or derivation takes place here. Any consistency between
' fields, such as installment counts or amounts, is left to the code that creates or reads the
' object.
Imports Microsoft.VisualBasic
Imports System

Namespace Model

#Region " x_EcsSchedule "

''' <summary>
''' Every value member is Nullable, so "not set" stays distinct from zero. For example, EMI set to 0
''' has HasValue True, while a never-assigned EMI has HasValue False.
''' </summary>
Public Class x_EcsSchedule

#Region " Private Members "

	Private _EcsScheduleId As Nullable(Of Int32)
	Private _EcsMandateId As Nullable(Of Int32)
	Private _AccountId As Nullable(Of Int32)
	Private _ExpectedDate As Nullable(Of DateTime)
	Private _TotalInstallments As Nullable(Of Int32)
	Private _CurrentInstallmentNumber As Nullable(Of Int32)
	Private _EMI As Nullable(Of Decimal)
	Private _ExpectedBalance As Nullable(Of Decimal)
	Private _InterestRate As Nullable(Of Decimal)
	Private _ExpectedInterestAmount As Nullable(Of Decimal)
	''' <summary>
	''' Status is the only String field and is stored as given, so it can be Nothing, empty or
	''' untrimmed.
	''' </summary>
	Private _Status As String
	Private _StatusDate As Nullable(Of DateTime)
	Private _ChequeReturnReasonId As Nullable(Of Int32)
	Private _TransactionType As Nullable(Of Int32)
	Private _CreatedBy As Nullable(Of Int32)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifiedBy As Nullable(Of Int32)
	Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region " Default Constructor "

	''' <summary>
	''' Leaves every field at its default: Nothing for the String and no value for each Nullable,
	''' until setters run.
	''' </summary>
	Public Sub New()

	End Sub

#End Region

#Region " Parmeterized Constructor "

	''' <summary>
	''' Arguments are matched by position only. Many neighbouring parameters share a type (Int32?
	''' ids, Decimal? amounts, DateTime? dates), so passing two of them in the wrong order still
	''' compiles and silently stores values in the wrong fields.
	''' </summary>
	Public Sub New(ByVal ecsscheduleid As Nullable(Of Int32), ByVal ecsmandateid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), _
			   ByVal expecteddate As Nullable(Of DateTime), ByVal totalinstallments As Nullable(Of Int32), ByVal currentinstallmentnumber As Nullable(Of Int32), _
			   ByVal emi As Nullable(Of Decimal), ByVal expectedbalance As Nullable(Of Decimal), ByVal interestrate As Nullable(Of Decimal), _
			   ByVal expectedinterestamount As Nullable(Of Decimal), ByVal status As String, ByVal statusdate As Nullable(Of DateTime), _
			   ByVal chequereturnreasonid As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), _
			   ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

		' Each assignment copies its argument unchanged. Nothing is checked or computed, so a null
		' argument leaves that field without a value.
		Me._EcsScheduleId = ecsscheduleid
		Me._EcsMandateId = ecsmandateid
		Me._AccountId = accountid
		Me._ExpectedDate = expecteddate
		Me._TotalInstallments = totalinstallments
		Me._CurrentInstallmentNumber = currentinstallmentnumber
		Me._EMI = emi
		Me._ExpectedBalance = expectedbalance
		Me._InterestRate = interestrate
		Me._ExpectedInterestAmount = expectedinterestamount
		Me._Status = status
		Me._StatusDate = statusdate
		Me._ChequeReturnReasonId = chequereturnreasonid
		Me._TransactionType = transactiontype
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon

	End Sub

#End Region

#Region " Public Properties "

	''' <summary>
	''' All properties are Overridable, so a subclass can intercept any get or set. The base
	''' versions here only pass the value straight through to the backing field.
	''' </summary>
	Public Overridable Property EcsScheduleId() As Nullable(Of Int32)
		Get
			Return Me._EcsScheduleId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._EcsScheduleId = Value
		End Set
	End Property

	Public Overridable Property EcsMandateId() As Nullable(Of Int32)
		Get
			Return Me._EcsMandateId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._EcsMandateId = Value
		End Set
	End Property

	Public Overridable Property AccountId() As Nullable(Of Int32)
		Get
			Return Me._AccountId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._AccountId = Value
		End Set
	End Property

	Public Overridable Property ExpectedDate() As Nullable(Of DateTime)
		Get
			Return Me._ExpectedDate
		End Get
		Set(ByVal Value As Nullable(Of DateTime))
			Me._ExpectedDate = Value
		End Set
	End Property

	''' <summary>
	''' TotalInstallments and CurrentInstallmentNumber are stored independently. No code here
	''' relates them, so any bound such as the current number not exceeding the total must be kept
	''' by callers.
	''' </summary>
	Public Overridable Property TotalInstallments() As Nullable(Of Int32)
		Get
			Return Me._TotalInstallments
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TotalInstallments = Value
		End Set
	End Property

	Public Overridable Property CurrentInstallmentNumber() As Nullable(Of Int32)
		Get
			Return Me._CurrentInstallmentNumber
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._CurrentInstallmentNumber = Value
		End Set
	End Property

	''' <summary>
	''' EMI, ExpectedBalance, InterestRate and ExpectedInterestAmount are each set separately. None
	''' of them is calculated from the others in this class.
	''' </summary>
	Public Overridable Property EMI() As Nullable(Of Decimal)
		Get
			Return Me._EMI
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._EMI = Value
		End Set
	End Property

	Public Overridable Property ExpectedBalance() As Nullable(Of Decimal)
		Get
			Return Me._ExpectedBalance
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._ExpectedBalance = Value
		End Set
	End Property

	Public Overridable Property InterestRate() As Nullable(Of Decimal)
		Get
			Return Me._InterestRate
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._InterestRate = Value
		End Set
	End Property

	Public Overridable Property ExpectedInterestAmount() As Nullable(Of Decimal)
		Get
			Return Me._ExpectedInterestAmount
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._ExpectedInterestAmount = Value
		End Set
	End Property

	Public Overridable Property Status() As String
		Get
			Return Me._Status
		End Get
		Set(ByVal Value As String)
			Me._Status = Value
		End Set
	End Property

	''' <summary>
	''' StatusDate is not updated when Status changes. Callers must set both if they are meant to
	''' move together.
	''' </summary>
	Public Overridable Property StatusDate() As Nullable(Of DateTime)
		Get
			Return Me._StatusDate
		End Get
		Set(ByVal Value As Nullable(Of DateTime))
			Me._StatusDate = Value
		End Set
	End Property

	Public Overridable Property ChequeReturnReasonId() As Nullable(Of Int32)
		Get
			Return Me._ChequeReturnReasonId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._ChequeReturnReasonId = Value
		End Set
	End Property

	Public Overridable Property TransactionType() As Nullable(Of Int32)
		Get
			Return Me._TransactionType
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TransactionType = Value
		End Set
	End Property

	''' <summary>
	''' The audit fields (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) are not stamped
	''' automatically by any setter. They hold only what callers assign.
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
	''' LastModifiedOn keeps whatever value was last stored, even when other properties change
	''' afterward.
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

#End Region

End Namespace
