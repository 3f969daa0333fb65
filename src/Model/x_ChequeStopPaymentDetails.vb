' Holds one record of fourteen values: ids, dates, an amount, remarks and user references, with no
' logic beyond storing and returning them. Values can arrive either through the positional
' constructor or one by one through the properties, and each property reads and writes its own
' private field directly. No call order is required, and any value may be left unset.
Namespace Model
Public Class x_ChequeStopPaymentDetails
#Region "Private Members"
    ''' <summary>
    ''' Every value-type field is wrapped in Nullable, so Nothing can mean "not set" without being
    ''' confused with a real 0 or DateTime.MinValue.
    ''' </summary>
    Private _ChequeStopPaymentId As System.Nullable(Of Int32)
    Private _ChequeBookDetailId As System.Nullable(Of Int32)
    Private _StopDate As System.Nullable(Of DateTime)
    Private _RevertDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Remarks is a String, which is already a reference type, so it defaults to Nothing without a
    ''' Nullable wrapper.
    ''' </summary>
    Private _Remarks As String
    Private _PassedBy As System.Nullable(Of Int32)
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _RevertPassedBy As System.Nullable(Of Int32)
    Private _ChequeDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Decimal keeps the amount exact in base 10, so a value such as 0.10 does not pick up binary
    ''' rounding error.
    ''' </summary>
    Private _ChequeAmount As System.Nullable(Of Decimal)
    Private _TransactionId As System.Nullable(Of Int32)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The parameterless constructor leaves all fourteen fields as Nothing; callers then fill in
    ''' only the values they have through the properties.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are matched by position, and nine parameters share Nullable(Of Int32) while five
    ''' share Nullable(Of DateTime). Swapping two ids or two dates therefore still compiles and
    ''' silently stores them in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal chequestoppaymentid As System.Nullable(Of Int32), ByVal chequebookdetailid As System.Nullable(Of Int32), ByVal stopdate As System.Nullable(Of DateTime), ByVal revertdate As System.Nullable(Of DateTime), ByVal remarks As String, ByVal passedby As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal revertpassedby As System.Nullable(Of Int32), ByVal chequedate As System.Nullable(Of DateTime), ByVal chequeamount As System.Nullable(Of Decimal), ByVal transactionid As System.Nullable(Of Int32))

        ' Values are stored exactly as given, with no checks. For example, a RevertDate earlier
        ' than StopDate, or a Nothing ChequeBookDetailId, is accepted unchanged.
        _ChequeStopPaymentId = chequestoppaymentid
        _ChequeBookDetailId = chequebookdetailid
        _StopDate = stopdate
        _RevertDate = revertdate
        _Remarks = remarks
        _PassedBy = passedby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _RevertPassedBy = revertpassedby
        _ChequeDate = chequedate
        _ChequeAmount = chequeamount
        _TransactionId = transactionid

    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Each property is a plain pass-through to its field. Because the properties are Overridable,
    ''' a subclass can replace the get or set behaviour, but code in this class that uses the fields
    ''' directly will bypass any override.
    ''' </summary>
    Public Overridable Property ChequeStopPaymentId() As System.Nullable(Of Int32)
        Get
            Return _ChequeStopPaymentId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ChequeStopPaymentId = value
        End Set
    End Property

    Public Overridable Property ChequeBookDetailId() As System.Nullable(Of Int32)
        Get
            Return _ChequeBookDetailId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ChequeBookDetailId = value
        End Set
    End Property

    ''' <summary>
    ''' Test HasValue before reading .Value on the date properties, because reading .Value while the
    ''' property is Nothing throws InvalidOperationException.
    ''' </summary>
    Public Overridable Property StopDate() As System.Nullable(Of DateTime)
        Get
            Return _StopDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _StopDate = value
        End Set
    End Property

    Public Overridable Property RevertDate() As System.Nullable(Of DateTime)
        Get
            Return _RevertDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _RevertDate = value
        End Set
    End Property

    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    Public Overridable Property PassedBy() As System.Nullable(Of Int32)
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _PassedBy = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    Public Overridable Property RevertPassedBy() As System.Nullable(Of Int32)
        Get
            Return _RevertPassedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _RevertPassedBy = value
        End Set
    End Property

    Public Overridable Property ChequeDate() As System.Nullable(Of DateTime)
        Get
            Return _ChequeDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _ChequeDate = value
        End Set
    End Property

    ''' <summary>
    ''' No sign or range check is applied to the amount, so a zero or negative value is stored and
    ''' returned as given.
    ''' </summary>
    Public Overridable Property ChequeAmount() As System.Nullable(Of Decimal)
        Get
            Return _ChequeAmount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _ChequeAmount = value
        End Set
    End Property

    ''' <summary>
    ''' TransactionId works like the other id properties: Nothing until it is assigned, then
    ''' returned unchanged.
    ''' </summary>
    Public Overridable Property TransactionId() As System.Nullable(Of Int32)
        Get
            Return _TransactionId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _TransactionId = value
        End Set
    End Property

#End Region

End Class
End Namespace
