' Holds one record of named amounts, products, interest and penal interest rates, date ranges,
' posting flags and audit stamps, as a plain in-memory object with no behaviour of its own.
' Callers can build it in two ways: create it empty and set properties one by one, or pass all 23
' values in order to the full constructor. Every value is nullable, so "not set" is Nothing rather
' than zero or a default date. Each property reads and writes exactly one private field, so no
' member derives from or updates another.
Imports System

Namespace Model
    ''' <summary>
    ''' Every property is Overridable and the class is not sealed, so a derived class can change how
    ''' any single value is read or stored. Nothing here checks ranges, so negative amounts or
    ''' reversed dates are kept as given.
    ''' </summary>
    Public Class x_CCProduct
        ' Constructors
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are positional and many share a type. Swapping fromdate with todate,
        ''' interestrate with penalinterestrate, or createdby with lastmodifiedby still compiles and
        ''' stores the values in the wrong fields. Named arguments such as fromdate:= avoid that.
        ''' </summary>
        Public Sub New(ByVal ccproductid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal actualproduct As Nullable(Of [Decimal]), ByVal excessproduct As Nullable(Of [Decimal]), ByVal interestamount As Nullable(Of [Decimal]), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal posted As Nullable(Of Boolean), ByVal receivable As Nullable(Of Int32), ByVal currentinterest As Nullable(Of [Decimal]), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal interestrate As Nullable(Of [Decimal]), ByVal penalinterestrate As Nullable(Of [Decimal]), ByVal penalinterestamount As Nullable(Of [Decimal]), ByVal afterexpiryproduct As Nullable(Of [Decimal]), ByVal afterexpiryinterestamount As Nullable(Of [Decimal]), ByVal dopostinterest As Nullable(Of Boolean), ByVal calculationfromdate As Nullable(Of DateTime), ByVal calculationtodate As Nullable(Of DateTime))
            MyBase.New()
            ' Fields are assigned directly rather than through the properties. An overriding
            ' setter in a derived class therefore does not run for values passed here, only for
            ' later assignments.
            _CCProductId = ccproductid
            _AccountHeadId = accountheadid
            _AccountId = accountid
            _ActualProduct = actualproduct
            _ExcessProduct = excessproduct
            _InterestAmount = interestamount
            ' FromDate/ToDate and CalculationFromDate/CalculationToDate are two independent pairs,
            ' and nothing ties one range to the other.
            _FromDate = fromdate
            _ToDate = todate
            ' Posted is three-state: True, False or Nothing. In VB, Posted = False yields Nothing
            ' when Posted is unset, so code that must tell "unset" from False checks HasValue
            ' first.
            _Posted = posted
            ' Receivable is stored as an integer, unlike the Boolean Posted, and any value is kept
            ' unchanged.
            _Receivable = receivable
            _CurrentInterest = currentinterest
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            ' Rates are stored exactly as passed with no scaling applied.
            _InterestRate = interestrate
            _PenalInterestRate = penalinterestrate
            ' Arithmetic on nullable amounts propagates Nothing. With InterestAmount = 120.50 and
            ' PenalInterestAmount unset, InterestAmount + PenalInterestAmount is Nothing.
            ' InterestAmount.GetValueOrDefault() + PenalInterestAmount.GetValueOrDefault() gives
            ' 120.50.
            _PenalInterestAmount = penalinterestamount
            _AfterExpiryProduct = afterexpiryproduct
            _AfterExpiryInterestAmount = afterexpiryinterestamount
            _doPostInterest = dopostinterest
            _CalculationFromDate = calculationfromdate
            _CalculationToDate = calculationtodate
        End Sub

        ' Properties
        Public Overridable Property CCProductId() As Nullable(Of Int32)
            Get
                Return _CCProductId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CCProductId = value
            End Set
        End Property

        ''' <summary>
        ''' This field is declared after its property. VB resolves members regardless of order, and
        ''' each such field is the only storage for its property.
        ''' </summary>
        Private _CCProductId As Nullable(Of Int32)

        Public Overridable Property AccountHeadId() As Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountHeadId = value
            End Set
        End Property

        Private _AccountHeadId As Nullable(Of Int32)

        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountId = value
            End Set
        End Property

        Private _AccountId As Nullable(Of Int32)

        ''' <summary>
        ''' ActualProduct, ExcessProduct and AfterExpiryProduct are separate figures. Setting one
        ''' never changes another or any interest amount, and nothing is recomputed here.
        ''' </summary>
        Public Overridable Property ActualProduct() As Nullable(Of [Decimal])
            Get
                Return _ActualProduct
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _ActualProduct = value
            End Set
        End Property

        Private _ActualProduct As Nullable(Of [Decimal])

        Public Overridable Property ExcessProduct() As Nullable(Of [Decimal])
            Get
                Return _ExcessProduct
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _ExcessProduct = value
            End Set
        End Property

        Private _ExcessProduct As Nullable(Of [Decimal])

        Public Overridable Property InterestAmount() As Nullable(Of [Decimal])
            Get
                Return _InterestAmount
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _InterestAmount = value
            End Set
        End Property

        Private _InterestAmount As Nullable(Of [Decimal])

        Public Overridable Property FromDate() As Nullable(Of DateTime)
            Get
                Return _FromDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _FromDate = value
            End Set
        End Property

        Private _FromDate As Nullable(Of DateTime)

        Public Overridable Property ToDate() As Nullable(Of DateTime)
            Get
                Return _ToDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ToDate = value
            End Set
        End Property

        Private _ToDate As Nullable(Of DateTime)

        Public Overridable Property Posted() As Nullable(Of Boolean)
            Get
                Return _Posted
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _Posted = value
            End Set
        End Property

        Private _Posted As Nullable(Of Boolean)

        Public Overridable Property Receivable() As Nullable(Of Int32)
            Get
                Return _Receivable
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _Receivable = value
            End Set
        End Property

        Private _Receivable As Nullable(Of Int32)

        ''' <summary>
        ''' CurrentInterest is held apart from InterestAmount, and the object neither sums nor
        ''' compares them.
        ''' </summary>
        Public Overridable Property CurrentInterest() As Nullable(Of [Decimal])
            Get
                Return _CurrentInterest
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _CurrentInterest = value
            End Set
        End Property

        Private _CurrentInterest As Nullable(Of [Decimal])

        ''' <summary>
        ''' The audit fields are plain values. Nothing stamps CreatedBy, CreatedOn, LastModifiedBy
        ''' or LastModifiedOn automatically, so the caller supplies them.
        ''' </summary>
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        Private _CreatedBy As Nullable(Of Int32)

        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Private _CreatedOn As Nullable(Of DateTime)

        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedBy As Nullable(Of Int32)

        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

        Private _LastModifiedOn As Nullable(Of DateTime)

        Public Overridable Property InterestRate() As Nullable(Of [Decimal])
            Get
                Return _InterestRate
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _InterestRate = value
            End Set
        End Property

        Private _InterestRate As Nullable(Of [Decimal])

        Public Overridable Property PenalInterestRate() As Nullable(Of [Decimal])
            Get
                Return _PenalInterestRate
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _PenalInterestRate = value
            End Set
        End Property

        Private _PenalInterestRate As Nullable(Of [Decimal])

        Public Overridable Property PenalInterestAmount() As Nullable(Of [Decimal])
            Get
                Return _PenalInterestAmount
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _PenalInterestAmount = value
            End Set
        End Property

        Private _PenalInterestAmount As Nullable(Of [Decimal])

        Public Overridable Property AfterExpiryProduct() As Nullable(Of [Decimal])
            Get
                Return _AfterExpiryProduct
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _AfterExpiryProduct = value
            End Set
        End Property

        Private _AfterExpiryProduct As Nullable(Of [Decimal])

        Public Overridable Property AfterExpiryInterestAmount() As Nullable(Of [Decimal])
            Get
                Return _AfterExpiryInterestAmount
            End Get
            Set(ByVal value As Nullable(Of [Decimal]))
                _AfterExpiryInterestAmount = value
            End Set
        End Property

        Private _AfterExpiryInterestAmount As Nullable(Of [Decimal])

        ''' <summary>
        ''' doPostInterest is a nullable Boolean independent of Posted, and setting one leaves the
        ''' other as it was.
        ''' </summary>
        Public Overridable Property doPostInterest() As Nullable(Of Boolean)
            Get
                Return _doPostInterest
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _doPostInterest = value
            End Set
        End Property

        Private _doPostInterest As Nullable(Of Boolean)

        Public Overridable Property CalculationFromDate() As Nullable(Of DateTime)
            Get
                Return _CalculationFromDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CalculationFromDate = value
            End Set
        End Property

        Private _CalculationFromDate As Nullable(Of DateTime)

        ''' <summary>
        ''' Nothing checks that CalculationToDate is on or after CalculationFromDate, or that this
        ''' range lies within FromDate to ToDate.
        ''' </summary>
        Public Overridable Property CalculationToDate() As Nullable(Of DateTime)
            Get
                Return _CalculationToDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CalculationToDate = value
            End Set
        End Property

        Private _CalculationToDate As Nullable(Of DateTime)

    End Class
End Namespace
