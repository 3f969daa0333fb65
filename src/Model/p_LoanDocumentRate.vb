Namespace Model
    ''' <summary>
    ''' Entity for one rate record linking a LoanDocumentId and a CommitteeId to an integer Rate,
    ''' with Remarks and the created and modified audit fields. Every value is Nullable or a String,
    ''' so Nothing marks a value that is not set, which is distinct from zero or an empty string.
    ''' </summary>
    Public Class p_LoanDocumentRate
        Inherits AdEntity

        ''' <summary>
        ''' Each backing field starts as Nothing, and the parameterless constructor leaves every one
        ''' of them in that state.
        ''' </summary>
        Private _LoanDocumentRateId As Nullable(Of Integer)
        Private _LoanDocumentId As Nullable(Of Integer)
        Private _CommitteeId As Nullable(Of Integer)
        Private _Rate As Nullable(Of Integer)
        Private _Remarks As String
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies all nine arguments into the fields in the order they are declared. No checks are
        ''' made, so Nothing, zero or negative ids are stored as given.
        ''' </summary>
        Public Sub New(ByVal loandocumentrateid As Nullable(Of Integer), ByVal loandocumentid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal rate As Nullable(Of Integer), ByVal remarks As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._LoanDocumentRateId = loandocumentrateid
            Me._LoanDocumentId = loandocumentid
            Me._CommitteeId = committeeid
            Me._Rate = rate
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Each property is a plain get/set pair over its field. Being Overridable, a subclass may
        ''' replace one, and reflection over the runtime type then sees that version.
        ''' </summary>
        Public Overridable Property LoanDocumentRateId() As Nullable(Of Integer)
            Get
                Return Me._LoanDocumentRateId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LoanDocumentRateId = value
            End Set
        End Property

        Public Overridable Property LoanDocumentId() As Nullable(Of Integer)
            Get
                Return Me._LoanDocumentId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LoanDocumentId = value
            End Set
        End Property

        Public Overridable Property CommitteeId() As Nullable(Of Integer)
            Get
                Return Me._CommitteeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CommitteeId = value
            End Set
        End Property

        Public Overridable Property Rate() As Nullable(Of Integer)
            Get
                Return Me._Rate
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Rate = value
            End Set
        End Property

        ''' <summary>
        ''' Remarks is the only reference-typed value here: Nothing means not set, and an empty
        ''' string is kept as a real value.
        ''' </summary>
        Public Overridable Property Remarks() As String
            Get
                Return Me._Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' A DateTime.MinValue stored here is kept as given, because the setter does not treat any
        ''' date as empty.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
