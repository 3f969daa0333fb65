' Holds one x_ODTrDescMapping row as six nullable values: a key, a transaction description id, and
' creator and modifier ids with their times, each exposed as a plain get/set property. Nothing
' means a value was never set; the data-access code sends it as NULL on insert and leaves the
' column out of an update. The list and table conversions match property names to column names by
' reflection, so a renamed or added public property needs a matching column.
Namespace Model

Public Class x_ODTrDescMapping

    #Region " Class Member Declarations "

    Private _ODTrDescMappingId, _TransactionDescriptipnId, _CreatedBy, _LastModifiedBy As Nullable(Of Integer)
    Private _CreatedOn, _LastModifiedOn As Nullable(Of DateTime)

    #End Region

    #Region " Constructors "

    ''' <summary>
    ''' Needed by the row readers, which create an empty model and set only the non-null columns.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments follow the column order: key, description id, CreatedBy, CreatedOn,
    ''' LastModifiedBy, LastModifiedOn. Each is stored as given, Nothing included.
    ''' </summary>
    Public Sub New(odtrdescmappingid As Nullable(Of Integer), transactiondescriptipnid As Nullable(Of Integer), createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime))

        _ODTrDescMappingId = odtrdescmappingid
        _TransactionDescriptipnId = transactiondescriptipnid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

    #End Region

    #Region " Public Properties "

    Public Overridable Property ODTrDescMappingId() As Nullable(Of Integer)
        Get
            Return _ODTrDescMappingId
        End Get
        Set(value As Nullable(Of Integer))
            _ODTrDescMappingId = value
        End Set
    End Property

    Public Overridable Property TransactionDescriptipnId() As Nullable(Of Integer)
        Get
            Return _TransactionDescriptipnId
        End Get
        Set(value As Nullable(Of Integer))
            _TransactionDescriptipnId = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    #End Region

End Class

End Namespace
