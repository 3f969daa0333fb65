' Holds one record's values as plain state in twenty private fields. Each field is exposed through
' a property that returns or stores it unchanged, with no validation, defaults or computed values.
' Two constructors either fill every field at once, by position, or fill none and leave callers to
' set properties afterwards. Every numeric, date and id member is Nullable, so any of them can
' hold Nothing, and every property is Overridable, so a derived class can replace any get or set.
Namespace Model
Public Class x_HundiBillDetails


#Region "Private member variables"

    ''' <summary>
    ''' The backing fields are touched only by the full constructor and their own properties. A
    ''' Nullable with no value means unset, which is distinct from zero or a minimum date.
    ''' </summary>
    Private _HundiBillDetailsId As System.Nullable(Of Integer)
    Private _BillCollectionId As System.Nullable(Of Integer)
    ''' <summary>
    ''' String fields stay Nothing, not an empty string, unless a value is supplied.
    ''' </summary>
    Private _FromPartyName As String
    Private _FromPartyAddress As String
    Private _ToPartyName As String
    Private _ToPartyAddress As String
    ''' <summary>
    ''' LorryNumber and InvoiceNumber are Integer, so values outside Int32 range cannot be held, and
    ''' leading zeros from any text source are lost on conversion.
    ''' </summary>
    Private _LorryNumber As System.Nullable(Of Integer)
    Private _LRDate As System.Nullable(Of DateTime)
    Private _InvoiceNumber As System.Nullable(Of Integer)
    Private _InvoiceDate As System.Nullable(Of DateTime)
    Private _OtherInfo As String
    Private _DueDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The Decimal amounts and the rate are kept exactly as given, with no rounding, scale, sign or
    ''' range check applied here.
    ''' </summary>
    Private _DiscountCash As System.Nullable(Of Decimal)
    Private _InterestRate As System.Nullable(Of Decimal)
    ''' <summary>
    ''' No relation between InterestChargedFromDate, DueDate and InvoiceDate is enforced. A
    ''' from-date earlier than the invoice date is stored as readily as a later one.
    ''' </summary>
    Private _InterestChargedFromDate As System.Nullable(Of DateTime)
    Private _ExtraAmount As System.Nullable(Of Decimal)
    ''' <summary>
    ''' The four created and modified fields are never stamped by this class. They stay Nothing
    ''' unless a caller passes or sets them.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, so an instance can be created empty and filled property by
    ''' property.
    ''' </summary>
    Public Sub New()
	End Sub
	
    ''' <summary>
    ''' Arguments are assigned purely by position, and many share a type. Passing invoicedate where
    ''' lrdate belongs, or createdby where lastmodifiedby belongs, still compiles and silently
    ''' stores the value in the wrong field.
    ''' </summary>
    Public Sub New(hundibilldetailsid As System.Nullable(Of Integer), billcollectionid As System.Nullable(Of Integer), frompartyname As String, frompartyaddress As String, topartyname As String, topartyaddress As String, lorrynumber As System.Nullable(Of Integer), lrdate As System.Nullable(Of DateTime), invoicenumber As System.Nullable(Of Integer), invoicedate As System.Nullable(Of DateTime), otherinfo As String, duedate As System.Nullable(Of DateTime), discountcash As System.Nullable(Of Decimal), interestrate As System.Nullable(Of Decimal), interestchargedfromdate As System.Nullable(Of DateTime), extraamount As System.Nullable(Of Decimal), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime))
	    Me._HundiBillDetailsId = hundibilldetailsid
	    Me._BillCollectionId = billcollectionid
	    Me._FromPartyName = frompartyname
	    Me._FromPartyAddress = frompartyaddress
	    Me._ToPartyName = topartyname
	    Me._ToPartyAddress = topartyaddress
	    Me._LorryNumber = lorrynumber
	    Me._LRDate = lrdate
	    Me._InvoiceNumber = invoicenumber
	    Me._InvoiceDate = invoicedate
	    Me._OtherInfo = otherinfo
	    Me._DueDate = duedate
	    Me._DiscountCash = discountcash
	    Me._InterestRate = interestrate
	    Me._InterestChargedFromDate = interestchargedfromdate
	    Me._ExtraAmount = extraamount
	    Me._CreatedBy = createdby
	    Me._CreatedOn = createdon
	    Me._LastModifiedBy = lastmodifiedby
	    Me._LastModifiedOn = lastmodifiedon
	End Sub
	
#End Region

#Region "Public Properties"

	''' <summary>
	''' Like every property below, the setter stores Value as given, including Nothing. Being
	''' Overridable, a subclass may add behaviour on get or set.
	''' </summary>
	Public Overridable Property HundiBillDetailsId As System.Nullable(Of Integer)
        Get
            Return _HundiBillDetailsId
        End Get
        Set
            _HundiBillDetailsId = Value
        End Set
    End Property

	Public Overridable Property BillCollectionId As System.Nullable(Of Integer)
        Get
            Return _BillCollectionId
        End Get
        Set
            _BillCollectionId = Value
        End Set
    End Property

	Public Overridable Property FromPartyName As String
        Get
            Return _FromPartyName
        End Get
        Set
            _FromPartyName = Value
        End Set
    End Property

	Public Overridable Property FromPartyAddress As String
        Get
            Return _FromPartyAddress
        End Get
        Set
            _FromPartyAddress = Value
        End Set
    End Property

	Public Overridable Property ToPartyName As String
        Get
            Return _ToPartyName
        End Get
        Set
            _ToPartyName = Value
        End Set
    End Property

	Public Overridable Property ToPartyAddress As String
        Get
            Return _ToPartyAddress
        End Get
        Set
            _ToPartyAddress = Value
        End Set
    End Property

	Public Overridable Property LorryNumber As System.Nullable(Of Integer)
        Get
            Return _LorryNumber
        End Get
        Set
            _LorryNumber = Value
        End Set
    End Property

	''' <summary>
	''' Reading the Value of this Nullable without checking HasValue throws when it is unset. The
	''' same holds for every Nullable property here.
	''' </summary>
	Public Overridable Property LRDate As System.Nullable(Of DateTime)
        Get
            Return _LRDate
        End Get
        Set
            _LRDate = Value
        End Set
    End Property

	Public Overridable Property InvoiceNumber As System.Nullable(Of Integer)
        Get
            Return _InvoiceNumber
        End Get
        Set
            _InvoiceNumber = Value
        End Set
    End Property

	Public Overridable Property InvoiceDate As System.Nullable(Of DateTime)
        Get
            Return _InvoiceDate
        End Get
        Set
            _InvoiceDate = Value
        End Set
    End Property

	Public Overridable Property OtherInfo As String
        Get
            Return _OtherInfo
        End Get
        Set
            _OtherInfo = Value
        End Set
    End Property

	Public Overridable Property DueDate As System.Nullable(Of DateTime)
        Get
            Return _DueDate
        End Get
        Set
            _DueDate = Value
        End Set
    End Property

	''' <summary>
	''' Null and zero differ for the decimal properties. Callers summing them must decide how to
	''' treat Nothing, for example with GetValueOrDefault, which gives 0.
	''' </summary>
	Public Overridable Property DiscountCash As System.Nullable(Of Decimal)
        Get
            Return _DiscountCash
        End Get
        Set
            _DiscountCash = Value
        End Set
    End Property

	''' <summary>
	''' Stored raw, with no unit or scale implied by the code. A value of 12 and a value of 0.12 are
	''' both accepted unchanged.
	''' </summary>
	Public Overridable Property InterestRate As System.Nullable(Of Decimal)
        Get
            Return _InterestRate
        End Get
        Set
            _InterestRate = Value
        End Set
    End Property

	Public Overridable Property InterestChargedFromDate As System.Nullable(Of DateTime)
        Get
            Return _InterestChargedFromDate
        End Get
        Set
            _InterestChargedFromDate = Value
        End Set
    End Property

	Public Overridable Property ExtraAmount As System.Nullable(Of Decimal)
        Get
            Return _ExtraAmount
        End Get
        Set
            _ExtraAmount = Value
        End Set
    End Property

	Public Overridable Property CreatedBy As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = Value
        End Set
    End Property

	''' <summary>
	''' CreatedOn stays unset on a new instance until a caller assigns it. No current time is filled
	''' in.
	''' </summary>
	Public Overridable Property CreatedOn As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set
            _CreatedOn = Value
        End Set
    End Property

	Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set
            _LastModifiedBy = Value
        End Set
    End Property

	''' <summary>
	''' LastModifiedOn is not updated when other properties change. It moves only when it is
	''' assigned directly.
	''' </summary>
	Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
