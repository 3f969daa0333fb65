' Holds one bill purchase record as fifteen independent values, each kept in a private backing
' field and exposed through a read-write property with no checks or side effects. Values come in
' either all at once through the full constructor or one by one through the properties after the
' parameterless constructor, and both paths reach the same state. Every field except Remarks is
' Nullable, so any of them can be absent, and none is computed from another. Every property is
' Overridable, but the constructor writes the fields directly and so bypasses overridden setters.
Namespace Model
Public Class x_BillPurchase
#Region " Constructors "

        ''' <summary>
        ''' Leaves every Nullable field without a value (HasValue is False) and Remarks as Nothing.
        ''' Callers must set whatever they need afterwards, because nothing here enforces a required
        ''' field.
        ''' </summary>
        Public Sub New()
        End Sub

		''' <summary>
		''' Takes all fifteen values positionally, in the same order the properties are declared
		''' below. Several adjacent parameters share the type Nullable(Of Int32), such as enteredby,
		''' passedby and createdby, so swapped arguments still compile. Named arguments avoid that
		''' mix-up.
		''' </summary>
		Public Sub New (ByVal billpurchaseid As Nullable(Of Int32), ByVal billcollectionid As Nullable(Of Int32), ByVal clearingtransactionid As Nullable(Of Int32), ByVal purchaseamount As Nullable(Of Decimal), ByVal iscommisionorinterest As Nullable(Of Boolean), ByVal amountcharge As Nullable(Of Decimal), ByVal remarks As String, ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal loanaccountid As Nullable(Of Int32), ByVal billpurchasedate As Nullable(Of DateTime))
			' Assigns backing fields rather than properties, so an overriding setter in a subclass
			' does not run during construction. Passing Nothing for any argument stores an absent
			' value and raises no error.
			Me._BillPurchaseId = billpurchaseid
            Me._BillCollectionId = billcollectionid
            Me._ClearingTransactionId = clearingtransactionid
            Me._PurchaseAmount = purchaseamount
            Me._IsCommisionOrInterest = iscommisionorinterest
            Me._AmountCharge = amountcharge
            Me._Remarks = remarks
            Me._EnteredBy = enteredby
            Me._PassedBy = passedby
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._LoanAccountId = loanaccountid
            Me._BillPurchaseDate = billpurchasedate

        End Sub
#End Region

#Region " Public Properties "
        Private _BillPurchaseId As Nullable(Of Int32)
		Public Overridable Property BillPurchaseId() As Nullable(Of Int32)
            Get
                Return _BillPurchaseId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _BillPurchaseId = Value
            End Set
		End Property


        Private _BillCollectionId As Nullable(Of Int32)
		Public Overridable Property BillCollectionId() As Nullable(Of Int32)
            Get
                Return _BillCollectionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _BillCollectionId = Value
            End Set
		End Property


        Private _ClearingTransactionId As Nullable(Of Int32)
		Public Overridable Property ClearingTransactionId() As Nullable(Of Int32)
            Get
                Return _ClearingTransactionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _ClearingTransactionId = Value
            End Set
		End Property


        Private _PurchaseAmount As Nullable(Of Decimal)
		Public Overridable Property PurchaseAmount() As Nullable(Of Decimal)
            Get
                Return _PurchaseAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _PurchaseAmount = Value
            End Set
		End Property


        ''' <summary>
        ''' Has three states: True, False, or Nothing when no value was given. Readers must check
        ''' HasValue before using Value.
        ''' </summary>
        Private _IsCommisionOrInterest As Nullable(Of Boolean)
		Public Overridable Property IsCommisionOrInterest() As Nullable(Of Boolean)
            Get
                Return _IsCommisionOrInterest
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _IsCommisionOrInterest = Value
            End Set
		End Property


        ''' <summary>
        ''' PurchaseAmount and AmountCharge are stored independently. This class neither derives one
        ''' from the other nor rejects zero or negative amounts, so any such rule must be applied by
        ''' the caller.
        ''' </summary>
        Private _AmountCharge As Nullable(Of Decimal)
		Public Overridable Property AmountCharge() As Nullable(Of Decimal)
            Get
                Return _AmountCharge
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _AmountCharge = Value
            End Set
		End Property


        ''' <summary>
        ''' The only reference-typed field; Nothing is accepted and kept as given, and no length
        ''' limit applies here.
        ''' </summary>
        Private _Remarks As String
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = Value
            End Set
        End Property


		Private _EnteredBy As Nullable(Of Int32)
		Public Overridable Property EnteredBy() As Nullable(Of Int32)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _EnteredBy = Value
            End Set
		End Property


		Private _PassedBy As Nullable(Of Int32)
		Public Overridable Property PassedBy() As Nullable(Of Int32)
            Get
                Return _PassedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _PassedBy = Value
            End Set
		End Property


		Private _CreatedBy As Nullable(Of Int32)
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = Value
            End Set
		End Property


		''' <summary>
		''' CreatedOn and LastModifiedOn are not stamped automatically and change only when a caller
		''' sets them. Changing other properties therefore leaves LastModifiedOn as it was.
		''' </summary>
		Private _CreatedOn As Nullable(Of DateTime)
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
		End Property


		Private _LastModifiedBy As Nullable(Of Int32)
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
		End Property


		Private _LastModifiedOn As Nullable(Of DateTime)
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
		End Property


		Private _LoanAccountId As Nullable(Of Int32)
		Public Overridable Property LoanAccountId() As Nullable(Of Int32)
            Get
                Return _LoanAccountId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LoanAccountId = Value
            End Set
		End Property


		''' <summary>
		''' Kept separately from CreatedOn, and no ordering between the two dates is checked.
		''' </summary>
		Private _BillPurchaseDate As Nullable(Of DateTime)
		Public Overridable Property BillPurchaseDate() As Nullable(Of DateTime)
            Get
                Return _BillPurchaseDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _BillPurchaseDate = Value
            End Set
		End Property

#End Region


    End Class
End Namespace
