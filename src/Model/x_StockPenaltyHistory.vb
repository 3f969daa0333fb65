' Holds one stock-penalty history record as a plain data object. Each value sits in a nullable
' private field and is exposed through a matching read/write property that applies no checks. A
' record can be built empty and filled one property at a time, or filled all at once through the
' full constructor. No member calls another, and there is no state beyond each instance's own
' fields.
Namespace Model
	Public Class x_StockPenaltyHistory 
	
		''' <summary>
		''' Every field is nullable, so Nothing can mark a value that is not yet known; the
		''' constructor and the setters store whatever they are given, Nothing included.
		''' </summary>
		Private _StockPenaltyHistoryId As Integer?
		Private _AccountId As Integer?
		Private _Amount As Decimal?
		''' <summary>
		''' Month and year are kept as separate integers rather than a date, and nothing checks
		''' their range, so a month of 13 or a year of 0 is stored unchanged.
		''' </summary>
		Private _MonthPenalty As Integer?
		Private _YearPenalty As Integer?
		Private _EnteredBy As Integer?
		Private _CalculatedOn As Date?
		''' <summary>
		''' DoPost is an Integer? rather than a Boolean, and the class puts no limit on the values
		''' it may hold.
		''' </summary>
		Private _DoPost As Integer?
		Private _PassedBy As Integer?
		Private _LedgerId As Integer?
		Private _CreatedBy As Integer?
		Private _CreatedOn As Date?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As Date?
		
		''' <summary>
		''' Leaves all fourteen fields as Nothing until callers set them through the properties.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Arguments are matched by position, and most share the type Integer?. Swapping accountid
		''' and monthpenalty, for example, still compiles but stores each value in the other's
		''' field.
		''' </summary>
		Public Sub New(Byval stockpenaltyhistoryid As integer?, Byval accountid As integer?, Byval amount As decimal?, Byval monthpenalty As integer?, Byval yearpenalty As integer?, Byval enteredby As integer?, Byval calculatedon As date? , Byval dopost As integer?, Byval passedby As integer?, Byval ledgerid As integer?, Byval createdby As integer?, Byval createdon As date? , Byval lastmodifiedby As integer?, Byval lastmodifiedon As date?)
			_StockPenaltyHistoryId = stockpenaltyhistoryid
			_AccountId = accountid
			_Amount = amount
			_MonthPenalty = monthpenalty
			_YearPenalty = yearpenalty
			_EnteredBy = enteredby
			_CalculatedOn = calculatedon
			_DoPost = dopost
			_PassedBy = passedby
			_LedgerId = ledgerid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
		
		''' <summary>
		''' The properties are Overridable, so a subclass can replace any getter or setter; the base
		''' versions only read or write the backing field.
		''' </summary>
		Public Overridable Property StockPenaltyHistoryId As Integer?
			Get
				Return _StockPenaltyHistoryId
			End Get
			Set(Value As Integer?)
				_StockPenaltyHistoryId =  Value
			End Set
		End Property
		
		Public Overridable Property AccountId As Integer?
			Get
				Return _AccountId
			End Get
			Set(Value As Integer?)
				_AccountId =  Value
			End Set
		End Property
		
		''' <summary>
		''' Amount uses Decimal? so money keeps exact decimal digits; negative values and Nothing
		''' are both accepted.
		''' </summary>
		Public Overridable Property Amount As Decimal?
			Get
				Return _Amount
			End Get
			Set(Value As Decimal?)
				_Amount =  Value
			End Set
		End Property
		
		Public Overridable Property MonthPenalty As Integer?
			Get
				Return _MonthPenalty
			End Get
			Set(Value As Integer?)
				_MonthPenalty =  Value
			End Set
		End Property
		
		Public Overridable Property YearPenalty As Integer?
			Get
				Return _YearPenalty
			End Get
			Set(Value As Integer?)
				_YearPenalty =  Value
			End Set
		End Property
		
		Public Overridable Property EnteredBy As Integer?
			Get
				Return _EnteredBy
			End Get
			Set(Value As Integer?)
				_EnteredBy =  Value
			End Set
		End Property
		
		Public Overridable Property CalculatedOn As Date?
			Get
				Return _CalculatedOn
			End Get
			Set(Value As Date?)
				_CalculatedOn =  Value
			End Set
		End Property
		
		Public Overridable Property DoPost As Integer?
			Get
				Return _DoPost
			End Get
			Set(Value As Integer?)
				_DoPost =  Value
			End Set
		End Property
		
		Public Overridable Property PassedBy As Integer?
			Get
				Return _PassedBy
			End Get
			Set(Value As Integer?)
				_PassedBy =  Value
			End Set
		End Property
		
		Public Overridable Property LedgerId As Integer?
			Get
				Return _LedgerId
			End Get
			Set(Value As Integer?)
				_LedgerId =  Value
			End Set
		End Property
		
		Public Overridable Property CreatedBy As Integer?
			Get
				Return _CreatedBy
			End Get
			Set(Value As Integer?)
				_CreatedBy =  Value
			End Set
		End Property
		
		Public Overridable Property CreatedOn As Date?
			Get
				Return _CreatedOn
			End Get
			Set(Value As Date?)
				_CreatedOn =  Value
			End Set
		End Property
		
		Public Overridable Property LastModifiedBy As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set(Value As Integer?)
				_LastModifiedBy =  Value
			End Set
		End Property
		
		''' <summary>
		''' The setters do not fill CreatedBy, CreatedOn, LastModifiedBy or LastModifiedOn
		''' automatically, so code that changes a record must set these audit values itself.
		''' </summary>
		Public Overridable Property LastModifiedOn As Date?
			Get
				Return _LastModifiedOn
			End Get
			Set(Value As Date?)
				_LastModifiedOn =  Value
			End Set
		End Property
		
	End Class
End Namespace
