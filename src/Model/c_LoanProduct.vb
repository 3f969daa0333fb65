' Holds the values of one loan-product record as 25 nullable fields, each exposed through its own
' Overridable property, with no methods that compute from or check them. An instance is filled
' either by passing all 25 values, in order, to the full constructor, or by creating it empty and
' assigning properties one at a time; no call order is required beyond that. Properties share no
' state: each getter and setter touches only its own private field. After the parameterless
' constructor every field is Nothing (HasValue False), so callers must check HasValue or use
' GetValueOrDefault before reading Value.
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Namespace Model

    '''<summary>
    ''' An object representation of the 'LoanProduct' table.
    '''</summary>
    Public Class c_LoanProduct


#Region " Constructors "
        ''' <summary>
        ''' Constructor for the c_LoanProduct class.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Constructor for the c_LoanProduct class.
        ''' </summary>
        ''' <param name="loanproductid"></param>
        ''' <param name="accountid"></param>
        ''' <param name="actualproduct"></param>
        ''' <param name="excessproduct"></param>
        ''' <param name="interestamount"></param>
        ''' <param name="penalinterestamount"></param>
        ''' <param name="fromdate"></param>
        ''' <param name="todate"></param>
        ''' <param name="postedflag"></param>
        ''' <param name="passflag"></param>
        ''' <param name="receivable"></param>
        ''' <param name="currentinterest"></param>
        ''' <param name="enteredby"></param>
        ''' <param name="passedby"></param>
        ''' <param name="createdby"></param>
        ''' <param name="createdon"></param>
        ''' <param name="lastmodifiedby"></param>
        ''' <param name="lastmodifiedon"></param>
        ''' <param name="interestrate"></param>
        ''' <param name="penalinterestrate"></param>
        ''' <param name="dopostinterest"></param>
        ''' <param name="afterexpiryproduct"></param>
        ''' <param name="afterexpiryinterestamount"></param>
        ''' <param name="calculationfromdate"></param>
        ''' <param name="calculationtodate"></param>
        Public Sub New(ByVal loanproductid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal actualproduct As System.Nullable(Of Decimal), ByVal excessproduct As System.Nullable(Of Decimal), ByVal interestamount As System.Nullable(Of Decimal), ByVal penalinterestamount As System.Nullable(Of Decimal), ByVal fromdate As System.Nullable(Of DateTime), ByVal todate As System.Nullable(Of DateTime), ByVal postedflag As System.Nullable(Of Boolean), ByVal passflag As System.Nullable(Of Boolean), ByVal receivable As System.Nullable(Of Integer), ByVal currentinterest As System.Nullable(Of Decimal), ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal interestrate As System.Nullable(Of Decimal), ByVal penalinterestrate As System.Nullable(Of Decimal), ByVal dopostinterest As System.Nullable(Of Boolean), ByVal afterexpiryproduct As System.Nullable(Of Decimal), ByVal afterexpiryinterestamount As System.Nullable(Of Decimal), ByVal calculationfromdate As System.Nullable(Of DateTime), ByVal calculationtodate As System.Nullable(Of DateTime))
            ' The constructor writes the private fields directly rather than through the
            ' Overridable properties, so a subclass override of any setter is not run during
            ' construction. Values are stored exactly as passed, with no range, sign or date-order
            ' check.
            Me._LoanProductId = loanproductid
            Me._AccountId = accountid
            ' Passing Nothing for a Decimal argument stores an empty Nullable rather than 0. For
            ' example, actualproduct = Nothing gives ActualProduct.GetValueOrDefault() = 0, while
            ' ActualProduct.Value throws InvalidOperationException.
            Me._ActualProduct = actualproduct
            Me._ExcessProduct = excessproduct
            Me._InterestAmount = interestamount
            Me._PenalInterestAmount = penalinterestamount
            ' fromdate and todate are stored independently, and nothing here rejects a todate
            ' earlier than fromdate. Any ordering rule between them has to be enforced by the
            ' caller.
            Me._FromDate = fromdate
            Me._ToDate = todate
            Me._PostedFlag = postedflag
            Me._PassFlag = passflag
            ' receivable is declared Integer, unlike the Decimal amounts around it, so it holds
            ' whole numbers only.
            Me._Receivable = receivable
            Me._CurrentInterest = currentinterest
            ' enteredby, passedby and createdby are adjacent parameters of the same Nullable(Of
            ' Integer) type. Swapping two of them in a positional call still compiles and silently
            ' stores each value in the wrong field; named arguments guard against this.
            Me._EnteredBy = enteredby
            Me._PassedBy = passedby
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._InterestRate = interestrate
            Me._PenalInterestRate = penalinterestrate
            ' The property name doPostInterest keeps its lowercase first letter, so code that
            ' looks it up by name (for example through reflection or data binding) must match that
            ' spelling.
            Me._doPostInterest = dopostinterest
            Me._AfterExpiryProduct = afterexpiryproduct
            Me._AfterExpiryInterestAmount = afterexpiryinterestamount
            ' The calculation dates are separate fields from FromDate and ToDate, and neither pair
            ' is derived from or kept in step with the other.
            Me._CalculationFromDate = calculationfromdate
            Me._CalculationToDate = calculationtodate

        End Sub

#End Region
#Region " Public Properties "
        ''' <summary>
        ''' Each property below follows the same pattern: a private Nullable field that the full
        ''' constructor fills, plus a getter and setter that only pass the value through unchanged.
        ''' </summary>
        Private _LoanProductId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The property is Overridable, so a subclass may add logic to Get or Set. Any code in this
        ''' class that reads or writes _LoanProductId directly, such as the constructor, bypasses
        ''' that logic.
        ''' </summary>
        Public Overridable Property LoanProductId() As System.Nullable(Of Integer)
            Get
                Return Me._LoanProductId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LoanProductId = value
            End Set
        End Property

        Private _AccountId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Comparing an unset Nullable yields Nothing rather than False. For example, AccountId = 5
        ''' with no value evaluates to Nothing, and an If statement then treats that result as
        ''' False.
        ''' </summary>
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return Me._AccountId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._AccountId = value
            End Set
        End Property

        Private _ActualProduct As System.Nullable(Of Decimal)
        ''' <summary>
        ''' Arithmetic on these Nullable(Of Decimal) values is lifted. ActualProduct + ExcessProduct
        ''' is Nothing if either side is Nothing: 100 plus an unset value gives Nothing, not 100.
        ''' </summary>
        Public Overridable Property ActualProduct() As System.Nullable(Of Decimal)
            Get
                Return Me._ActualProduct
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._ActualProduct = value
            End Set
        End Property

        Private _ExcessProduct As System.Nullable(Of Decimal)
        Public Overridable Property ExcessProduct() As System.Nullable(Of Decimal)
            Get
                Return Me._ExcessProduct
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._ExcessProduct = value
            End Set
        End Property

        Private _InterestAmount As System.Nullable(Of Decimal)
        ''' <summary>
        ''' InterestAmount is not computed from any rate, product or date field in this class. It
        ''' holds whatever value was last assigned to it.
        ''' </summary>
        Public Overridable Property InterestAmount() As System.Nullable(Of Decimal)
            Get
                Return Me._InterestAmount
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._InterestAmount = value
            End Set
        End Property

        Private _PenalInterestAmount As System.Nullable(Of Decimal)
        Public Overridable Property PenalInterestAmount() As System.Nullable(Of Decimal)
            Get
                Return Me._PenalInterestAmount
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._PenalInterestAmount = value
            End Set
        End Property

        Private _FromDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' FromDate is a Nullable(Of DateTime). When both FromDate and ToDate are set, ToDate -
        ''' FromDate gives a Nullable(Of TimeSpan); two values 30 days apart give 30 days, and the
        ''' result is Nothing if either date is unset.
        ''' </summary>
        Public Overridable Property FromDate() As System.Nullable(Of DateTime)
            Get
                Return Me._FromDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._FromDate = value
            End Set
        End Property

        Private _ToDate As System.Nullable(Of DateTime)
        Public Overridable Property ToDate() As System.Nullable(Of DateTime)
            Get
                Return Me._ToDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._ToDate = value
            End Set
        End Property

        Private _PostedFlag As System.Nullable(Of Boolean)
        ''' <summary>
        ''' PostedFlag has three states: True, False and no value. An If on it treats no value the
        ''' same as False, so check HasValue when unset must be told apart from False.
        ''' </summary>
        Public Overridable Property PostedFlag() As System.Nullable(Of Boolean)
            Get
                Return Me._PostedFlag
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me._PostedFlag = value
            End Set
        End Property

        Private _PassFlag As System.Nullable(Of Boolean)
        ''' <summary>
        ''' PassFlag behaves like PostedFlag, and setting one never changes the other.
        ''' </summary>
        Public Overridable Property PassFlag() As System.Nullable(Of Boolean)
            Get
                Return Me._PassFlag
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me._PassFlag = value
            End Set
        End Property

        Private _Receivable As System.Nullable(Of Integer)
        ''' <summary>
        ''' Receivable accepts any Integer, including zero and negatives. No bounds are enforced
        ''' here.
        ''' </summary>
        Public Overridable Property Receivable() As System.Nullable(Of Integer)
            Get
                Return Me._Receivable
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._Receivable = value
            End Set
        End Property

        Private _CurrentInterest As System.Nullable(Of Decimal)
        Public Overridable Property CurrentInterest() As System.Nullable(Of Decimal)
            Get
                Return Me._CurrentInterest
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._CurrentInterest = value
            End Set
        End Property

        Private _EnteredBy As System.Nullable(Of Integer)
        Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
            Get
                Return Me._EnteredBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._EnteredBy = value
            End Set
        End Property

        Private _PassedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' PassedBy and EnteredBy are independent fields, and nothing stops both from holding the
        ''' same value.
        ''' </summary>
        Public Overridable Property PassedBy() As System.Nullable(Of Integer)
            Get
                Return Me._PassedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._PassedBy = value
            End Set
        End Property

        Private _CreatedBy As System.Nullable(Of Integer)
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' CreatedOn and LastModifiedOn are never stamped automatically. Changing any other
        ''' property leaves them as they were until a caller assigns them.
        ''' </summary>
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        Private _LastModifiedBy As System.Nullable(Of Integer)
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property

        Private _InterestRate As System.Nullable(Of Decimal)
        ''' <summary>
        ''' InterestRate and PenalInterestRate accept any Decimal, zero and negative included.
        ''' Neither is used by any computation in this class.
        ''' </summary>
        Public Overridable Property InterestRate() As System.Nullable(Of Decimal)
            Get
                Return Me._InterestRate
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._InterestRate = value
            End Set
        End Property

        Private _PenalInterestRate As System.Nullable(Of Decimal)
        Public Overridable Property PenalInterestRate() As System.Nullable(Of Decimal)
            Get
                Return Me._PenalInterestRate
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._PenalInterestRate = value
            End Set
        End Property

        Private _doPostInterest As System.Nullable(Of Boolean)
        ''' <summary>
        ''' doPostInterest is a tri-state Nullable(Of Boolean), like the other flags. Unset reads as
        ''' False in an If condition.
        ''' </summary>
        Public Overridable Property doPostInterest() As System.Nullable(Of Boolean)
            Get
                Return Me._doPostInterest
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me._doPostInterest = value
            End Set
        End Property

        Private _AfterExpiryProduct As System.Nullable(Of Decimal)
        ''' <summary>
        ''' AfterExpiryProduct and AfterExpiryInterestAmount are stored independently. Setting one
        ''' neither computes nor clears the other.
        ''' </summary>
        Public Overridable Property AfterExpiryProduct() As System.Nullable(Of Decimal)
            Get
                Return Me._AfterExpiryProduct
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._AfterExpiryProduct = value
            End Set
        End Property

        Private _AfterExpiryInterestAmount As System.Nullable(Of Decimal)
        Public Overridable Property AfterExpiryInterestAmount() As System.Nullable(Of Decimal)
            Get
                Return Me._AfterExpiryInterestAmount
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._AfterExpiryInterestAmount = value
            End Set
        End Property

        Private _CalculationFromDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Assigning CalculationFromDate does not affect FromDate, and the two may hold different
        ''' values.
        ''' </summary>
        Public Overridable Property CalculationFromDate() As System.Nullable(Of DateTime)
            Get
                Return Me._CalculationFromDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CalculationFromDate = value
            End Set
        End Property

        Private _CalculationToDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' CalculationToDate is the last field the full constructor fills. A field added to this
        ''' class must also be added to that constructor's parameter list and assignments, or
        ''' instances built through it will leave the new field as Nothing.
        ''' </summary>
        Public Overridable Property CalculationToDate() As System.Nullable(Of DateTime)
            Get
                Return Me._CalculationToDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CalculationToDate = value
            End Set
        End Property


#End Region

    End Class

End Namespace
