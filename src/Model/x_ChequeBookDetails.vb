' Holds one cheque-book detail record as an entity derived from AdEntity, with fourteen nullable
' values. These cover the cheque's number, dates, amount, status, the users involved and audit
' stamps. Values go in through the full constructor or the property setters and come out through
' the getters unchanged. No step here checks, converts or links them to one another.
Imports AdDataAccessComponent


Namespace Model
    Public Class x_ChequeBookDetails
        Inherits AdEntity

#Region "Dependent Entity Collections"

#End Region

#Region "Member Variables"

        ''' <summary>
        ''' Every field is Nullable, so a missing value (HasValue False) stays distinct from a real
        ''' zero, a minimum date or False. The parameterless constructor leaves all of them in that
        ''' missing state.
        ''' </summary>
        Private _ChequeBookDetailId As Nullable(Of Integer)
        Private _ChequeBookId As Nullable(Of Integer)
        Private _ChequeNumber As Nullable(Of Integer)
        Private _TransactionDate As Nullable(Of DateTime)
        Private _ChequeDate As Nullable(Of DateTime)
        ''' <summary>
        ''' Decimal keeps the amount in base ten. A value such as 1234.56 is stored exactly, with
        ''' none of the binary rounding that Double would add.
        ''' </summary>
        Private _ChequeAmount As Nullable(Of Decimal)
        Private _ChequeStatus As Nullable(Of Integer)
        Private _EnteredBy As Nullable(Of Integer)
        Private _PassedBy As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
        Private _IsPrinting As Nullable(Of Boolean)

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field as Nothing. A caller using this constructor must set each needed
        ''' value through the properties afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns by position only. Eight parameters share the type Nullable(Of Integer), so
        ''' swapping two of them compiles and silently stores values in the wrong fields. For
        ''' example, swapping enteredby and passedby would do this. Passing Nothing for chequeamount
        ''' gives ChequeAmount.HasValue False, not 0D.
        ''' </summary>
        Public Sub New(ByVal chequebookdetailid As Nullable(Of Integer), ByVal chequebookid As Nullable(Of Integer), ByVal chequenumber As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByVal chequedate As Nullable(Of DateTime), ByVal chequeamount As Nullable(Of Decimal), ByVal chequestatus As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal isprinting As Nullable(Of Boolean))
            _ChequeBookDetailId = chequebookdetailid
            _ChequeBookId = chequebookid
            _ChequeNumber = chequenumber
            _TransactionDate = transactiondate
            _ChequeDate = chequedate
            _ChequeAmount = chequeamount
            _ChequeStatus = chequestatus
            _EnteredBy = enteredby
            _PassedBy = passedby
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _IsPrinting = isprinting
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Each property is a direct pass-through to its field with no validation, so any value,
        ''' including Nothing, is accepted. Because they are Overridable, a derived type can replace
        ''' the get or set logic, and reads through the base type then follow that override.
        ''' </summary>
        Public Overridable Property ChequeBookDetailId() As Nullable(Of Integer)
            Get
                Return _ChequeBookDetailId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ChequeBookDetailId = value
            End Set
        End Property

        Public Overridable Property ChequeBookId() As Nullable(Of Integer)
            Get
                Return _ChequeBookId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ChequeBookId = value
            End Set
        End Property

        ''' <summary>
        ''' Being Integer, the cheque number can hold values up to 2,147,483,647. Nothing here
        ''' enforces that it is positive or unique within its book.
        ''' </summary>
        Public Overridable Property ChequeNumber() As Nullable(Of Integer)
            Get
                Return _ChequeNumber
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ChequeNumber = value
            End Set
        End Property

        Public Overridable Property TransactionDate() As Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _TransactionDate = value
            End Set
        End Property

        Public Overridable Property ChequeDate() As Nullable(Of DateTime)
            Get
                Return _ChequeDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ChequeDate = value
            End Set
        End Property

        Public Overridable Property ChequeAmount() As Nullable(Of Decimal)
            Get
                Return _ChequeAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _ChequeAmount = value
            End Set
        End Property

        ''' <summary>
        ''' The status is a bare Integer. Which codes are allowed is not restricted by this class.
        ''' </summary>
        Public Overridable Property ChequeStatus() As Nullable(Of Integer)
            Get
                Return _ChequeStatus
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ChequeStatus = value
            End Set
        End Property

        Public Overridable Property EnteredBy() As Nullable(Of Integer)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _EnteredBy = value
            End Set
        End Property

        Public Overridable Property PassedBy() As Nullable(Of Integer)
            Get
                Return _PassedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PassedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The audit values (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) are not filled
        ''' in automatically when the object is built or changed. Whoever saves or updates the
        ''' record must set them.
        ''' </summary>
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Three states are possible: True, False, or Nothing. Code that reads it should test
        ''' HasValue before using Value, since Value throws InvalidOperationException when the flag
        ''' was never set.
        ''' </summary>
        Public Overridable Property IsPrinting() As Nullable(Of Boolean)
            Get
                Return _IsPrinting
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _IsPrinting = value
            End Set
        End Property

#End Region

    End Class
End Namespace
