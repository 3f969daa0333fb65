' Holds one ledger row that links an account, an other-receivable record, a transaction and a
' ledger as plain nullable values. It can be filled field by field through the parameterless
' constructor and the property setters, or all at once through the fifteen-argument constructor.
' Nothing here reads, writes or checks the values, so any rule about which fields must be present
' lives with the callers.
Namespace Model 

    Public Class x_LedgerOtherReceivable 
	
		#Region "Member Variables"
    
		''' <summary>
		''' Every backing field is Nullable, so a fresh object reports HasValue = False for each one
		''' until it is assigned; reading .Value on an unset field throws InvalidOperationException,
		''' so callers should test HasValue or use GetValueOrDefault first.
		''' </summary>
		Private _LedgerOtherReceivableId As System.Nullable(Of Integer)
		Private _AccountId As System.Nullable(Of Integer)
		Private _OtherReceivableId As System.Nullable(Of Integer)
		Private _TransactionId As System.Nullable(Of Integer)
		Private _LedgerId As System.Nullable(Of Integer)
		Private _TransactionDate As System.Nullable(Of System.DateTime)
		Private _TransactionType As System.Nullable(Of Integer)
		Private _ModeOfTransactionCode As System.Nullable(Of Integer)
		''' <summary>
		''' Decimal keeps base-10 amounts exact, so adding 0.10 and 0.20 gives exactly 0.30 rather
		''' than a binary floating-point approximation.
		''' </summary>
		Private _TransactionAmount As System.Nullable(Of Decimal)
		Private _EnteredBy As System.Nullable(Of Integer)
		Private _PassedBy As System.Nullable(Of Integer)
		Private _CreatedBy As System.Nullable(Of Integer)
		Private _CreatedOn As System.Nullable(Of System.DateTime)
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Private _LastModifiedOn As System.Nullable(Of System.DateTime)
	
		#End Region 'Member Variables 
    
        #Region "Constructors"
		
		''' <summary>
		''' Leaves all fifteen fields as Nothing; use it when values arrive one property at a time.
		''' </summary>
		Public Sub New ()
        End Sub

		''' <summary>
		''' Arguments are positional and eleven of them share the type Nullable(Of Integer), so
		''' passing enteredby and passedby in swapped order still compiles and silently stores each
		''' in the other's field; named arguments guard against that.
		''' </summary>
		Public Sub New (ByVal ledgerotherreceivableid as System.Nullable(Of Integer), ByVal accountid as System.Nullable(Of Integer), ByVal otherreceivableid as System.Nullable(Of Integer), ByVal transactionid as System.Nullable(Of Integer), ByVal ledgerid as System.Nullable(Of Integer), ByVal transactiondate as System.Nullable(Of System.DateTime), ByVal transactiontype as System.Nullable(Of Integer), ByVal modeoftransactioncode as System.Nullable(Of Integer), ByVal transactionamount as System.Nullable(Of Decimal), ByVal enteredby as System.Nullable(Of Integer), ByVal passedby as System.Nullable(Of Integer), ByVal createdby as System.Nullable(Of Integer), ByVal createdon as System.Nullable(Of System.DateTime), ByVal lastmodifiedby as System.Nullable(Of Integer), ByVal lastmodifiedon as System.Nullable(Of System.DateTime))
	 		' VB names are case-insensitive, so each parameter hides the property of the same
	 		' name; the assignment must name the underscored field through Me, because a bare name
	 		' would assign the parameter to itself.
	 		Me._LedgerOtherReceivableId = ledgerotherreceivableid
			Me._AccountId = accountid
			Me._OtherReceivableId = otherreceivableid
			Me._TransactionId = transactionid
			Me._LedgerId = ledgerid
			Me._TransactionDate = transactiondate
			Me._TransactionType = transactiontype
			Me._ModeOfTransactionCode = modeoftransactioncode
			Me._TransactionAmount = transactionamount
			Me._EnteredBy = enteredby
			Me._PassedBy = passedby
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
  		
        End Sub
	    #End Region 'Constructors
    		
        #Region "Properties"
		
		''' <summary>
		''' Each property is Overridable, so a derived class can replace the getter or setter; the
		''' constructor writes the fields directly and therefore bypasses any such override.
		''' </summary>
		Public Overridable Property LedgerOtherReceivableId() As System.Nullable(Of Integer)
			Get
				Return Me._LedgerOtherReceivableId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._LedgerOtherReceivableId = value
			End Set
		End Property
		
		Public Overridable Property AccountId() As System.Nullable(Of Integer)
			Get
				Return Me._AccountId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._AccountId = value
			End Set
		End Property
		
		Public Overridable Property OtherReceivableId() As System.Nullable(Of Integer)
			Get
				Return Me._OtherReceivableId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._OtherReceivableId = value
			End Set
		End Property
		
		Public Overridable Property TransactionId() As System.Nullable(Of Integer)
			Get
				Return Me._TransactionId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._TransactionId = value
			End Set
		End Property
		
		Public Overridable Property LedgerId() As System.Nullable(Of Integer)
			Get
				Return Me._LedgerId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._LedgerId = value
			End Set
		End Property
		
		''' <summary>
		''' Stores the DateTime exactly as given, including its Kind; no conversion between local
		''' and UTC time happens here.
		''' </summary>
		Public Overridable Property TransactionDate() As System.Nullable(Of System.DateTime)
			Get
				Return Me._TransactionDate
			End Get
			Set(ByVal value As System.Nullable(Of System.DateTime))
                Me._TransactionDate = value
			End Set
		End Property
		
		Public Overridable Property TransactionType() As System.Nullable(Of Integer)
			Get
				Return Me._TransactionType
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._TransactionType = value
			End Set
		End Property
		
		Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of Integer)
			Get
				Return Me._ModeOfTransactionCode
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._ModeOfTransactionCode = value
			End Set
		End Property
		
		''' <summary>
		''' The setter accepts any value, including negative amounts and Nothing; sign and range are
		''' not checked at this layer.
		''' </summary>
		Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
			Get
				Return Me._TransactionAmount
			End Get
			Set(ByVal value As System.Nullable(Of Decimal))
                Me._TransactionAmount = value
			End Set
		End Property
		
		Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
			Get
				Return Me._EnteredBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._EnteredBy = value
			End Set
		End Property
		
		''' <summary>
		''' EnteredBy and PassedBy are independent fields; nothing here requires them to differ or
		''' both to be set.
		''' </summary>
		Public Overridable Property PassedBy() As System.Nullable(Of Integer)
			Get
				Return Me._PassedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._PassedBy = value
			End Set
		End Property
		
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
			End Set
		End Property
		
		Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of System.DateTime))
                Me._CreatedOn = value
			End Set
		End Property
		
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = value
			End Set
		End Property
		
		''' <summary>
		''' CreatedOn and LastModifiedOn are not stamped automatically and change only when a caller
		''' assigns them, so LastModifiedOn can be Nothing or earlier than CreatedOn.
		''' </summary>
		Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of System.DateTime))
                Me._LastModifiedOn = value
			End Set
		End Property
		
		#End Region 'Properties 
    
	End Class
End Namespace
