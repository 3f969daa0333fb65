' Holds one inward return transaction record as twenty independent values and does nothing beyond
' storing and returning them. Each value lives in a private field. The fields are set all at once
' by the parameterized constructor or one at a time through their properties. Every getter and
' setter reads or writes its field directly, with no validation, conversion or cross-field check.
' All properties are Overridable, so a derived class can replace any getter or setter.
Namespace Model
Public Class x_InwardReturnTransaction
#Region " Automatic Property Implementation "
	''' <summary>
	''' Every numeric and date field is Nullable, so an unset value (HasValue False) stays distinct
	''' from a real zero or a real date. The two String fields use Nothing for the same purpose.
	''' </summary>
	Private _InwardReturnTransactionId as Nullable(Of Int32)
	Private _AccountHeadId as Nullable(Of Int32)
	Private _AccountId as Nullable(Of Int32)
	Private _InstrumentTypeId as Nullable(Of Int32)
	Private _InstrumentNumber as String
	Private _InstrumentDate as Nullable(Of DateTime)
	Private _Amount as Nullable(Of Decimal)
	Private _ReasonCode as Nullable(Of Int32)
	Private _Remarks as String
	Private _EnteredBy as Nullable(Of Int32)
	Private _PassedBy as Nullable(Of Int32)
	Private _CreatedBy as Nullable(Of Int32)
	Private _CreatedOn as Nullable(Of DateTime)
	Private _LastModifiedBy as Nullable(Of Int32)
	Private _LastModifiedOn as Nullable(Of DateTime)
	Private _ReturnCharges as Nullable(Of Decimal)
	Private _TransactionId as Nullable(Of Int32)
	Private _TransactionDate as Nullable(Of DateTime)
	Private _BankListId as Nullable(Of Int32)
	Private _BranchListId as Nullable(Of Int32)
#End Region

#Region " Default Constructor "
	''' <summary>
	''' Leaves every field at its default: each Nullable field has HasValue False and both strings
	''' are Nothing. Reading, for example, Amount.Value before any assignment throws
	''' InvalidOperationException.
	''' </summary>
	public Sub New()
	End Sub
#End Region
	
#Region " Parameterized Constructor "
	''' <summary>
	''' Copies all twenty arguments into the fields with no checks, so positional callers must keep
	''' this exact order. Neighbouring parameters share types, so swapping accountid and
	''' accountheadid still compiles. Passing Nothing for amount gives Amount.HasValue False, while
	''' passing 0D gives HasValue True with Value 0.
	''' </summary>
	public Sub New( _
		 ByVal inwardreturntransactionid As Nullable(Of Int32),  _
		 ByVal accountheadid As Nullable(Of Int32),  _
		 ByVal accountid As Nullable(Of Int32),  _
		 ByVal instrumenttypeid As Nullable(Of Int32),  _
		 ByVal instrumentnumber As String,  _
		 ByVal instrumentdate As Nullable(Of DateTime),  _
		 ByVal amount As Nullable(Of Decimal),  _
		 ByVal reasoncode As Nullable(Of Int32),  _
		 ByVal remarks As String,  _
		 ByVal enteredby As Nullable(Of Int32),  _
		 ByVal passedby As Nullable(Of Int32),  _
		 ByVal createdby As Nullable(Of Int32),  _
		 ByVal createdon As Nullable(Of DateTime),  _
		 ByVal lastmodifiedby As Nullable(Of Int32),  _
		 ByVal lastmodifiedon As Nullable(Of DateTime),  _
		 ByVal returncharges As Nullable(Of Decimal),  _
		 ByVal transactionid As Nullable(Of Int32),  _
		 ByVal transactiondate As Nullable(Of DateTime),  _
		 ByVal banklistid As Nullable(Of Int32),  _
		 ByVal branchlistid As Nullable(Of Int32) _
	)
		_InwardReturnTransactionId = inwardreturntransactionid
		_AccountHeadId = accountheadid
		_AccountId = accountid
		_InstrumentTypeId = instrumenttypeid
		_InstrumentNumber = instrumentnumber
		_InstrumentDate = instrumentdate
		_Amount = amount
		_ReasonCode = reasoncode
		_Remarks = remarks
		_EnteredBy = enteredby
		_PassedBy = passedby
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
		_ReturnCharges = returncharges
		_TransactionId = transactionid
		_TransactionDate = transactiondate
		_BankListId = banklistid
		_BranchListId = branchlistid
	End Sub
#End Region

#Region " Public Properties "
	''' <summary>
	''' Nothing here makes this identifier read-only or unique, so it can be reassigned at any time,
	''' including to Nothing.
	''' </summary>
	Public Overridable Property InwardReturnTransactionId() As Nullable(Of Int32)
		Get
			Return _InwardReturnTransactionId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_InwardReturnTransactionId = value
		End Set
	End Property
	Public Overridable Property AccountHeadId() As Nullable(Of Int32)
		Get
			Return _AccountHeadId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_AccountHeadId = value
		End Set
	End Property
	Public Overridable Property AccountId() As Nullable(Of Int32)
		Get
			Return _AccountId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_AccountId = value
		End Set
	End Property
	Public Overridable Property InstrumentTypeId() As Nullable(Of Int32)
		Get
			Return _InstrumentTypeId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_InstrumentTypeId = value
		End Set
	End Property
	''' <summary>
	''' Stored exactly as given, with no trimming, length limit or conversion, so an empty string
	''' and Nothing remain different values.
	''' </summary>
	Public Overridable Property InstrumentNumber() As String
		Get
			Return _InstrumentNumber
		End Get
		Set (ByVal value As String)
			_InstrumentNumber = value
		End Set
	End Property
	Public Overridable Property InstrumentDate() As Nullable(Of DateTime)
		Get
			Return _InstrumentDate
		End Get
		Set (ByVal value As Nullable(Of DateTime))
			_InstrumentDate = value
		End Set
	End Property
	''' <summary>
	''' Accepts any Decimal, including negatives, and is stored independently of ReturnCharges; the
	''' class never derives a total from the two.
	''' </summary>
	Public Overridable Property Amount() As Nullable(Of Decimal)
		Get
			Return _Amount
		End Get
		Set (ByVal value As Nullable(Of Decimal))
			_Amount = value
		End Set
	End Property
	Public Overridable Property ReasonCode() As Nullable(Of Int32)
		Get
			Return _ReasonCode
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_ReasonCode = value
		End Set
	End Property
	Public Overridable Property Remarks() As String
		Get
			Return _Remarks
		End Get
		Set (ByVal value As String)
			_Remarks = value
		End Set
	End Property
	Public Overridable Property EnteredBy() As Nullable(Of Int32)
		Get
			Return _EnteredBy
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_EnteredBy = value
		End Set
	End Property
	Public Overridable Property PassedBy() As Nullable(Of Int32)
		Get
			Return _PassedBy
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_PassedBy = value
		End Set
	End Property
	Public Overridable Property CreatedBy() As Nullable(Of Int32)
		Get
			Return _CreatedBy
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' Not stamped automatically, either on construction or when other properties change. It
	''' changes only when a caller assigns it or passes createdon to the constructor.
	''' </summary>
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set (ByVal value As Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property
	Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
		Get
			Return _LastModifiedBy
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_LastModifiedBy = value
		End Set
	End Property
	''' <summary>
	''' Likewise never updated by the other setters, so code that edits the record must assign this
	''' itself.
	''' </summary>
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set (ByVal value As Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property
	''' <summary>
	''' The class never adds, compares or validates this against Amount.
	''' </summary>
	Public Overridable Property ReturnCharges() As Nullable(Of Decimal)
		Get
			Return _ReturnCharges
		End Get
		Set (ByVal value As Nullable(Of Decimal))
			_ReturnCharges = value
		End Set
	End Property
	Public Overridable Property TransactionId() As Nullable(Of Int32)
		Get
			Return _TransactionId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_TransactionId = value
		End Set
	End Property
	Public Overridable Property TransactionDate() As Nullable(Of DateTime)
		Get
			Return _TransactionDate
		End Get
		Set (ByVal value As Nullable(Of DateTime))
			_TransactionDate = value
		End Set
	End Property
	Public Overridable Property BankListId() As Nullable(Of Int32)
		Get
			Return _BankListId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_BankListId = value
		End Set
	End Property
	''' <summary>
	''' Kept independently of BankListId, with no check that the two belong together.
	''' </summary>
	Public Overridable Property BranchListId() As Nullable(Of Int32)
		Get
			Return _BranchListId
		End Get
		Set (ByVal value As Nullable(Of Int32))
			_BranchListId = value
		End Set
	End Property
#End Region
End Class
End Namespace
