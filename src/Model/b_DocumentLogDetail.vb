Namespace Model

    ''' <summary>
    ''' Holds the values of one document-log detail row. Each field is nullable and exposed through
    ''' an Overridable property that stores and returns it unchanged, the same shape as
    ''' b_DocumentLog.
    ''' </summary>
    Public Class b_DocumentLogDetail
        Inherits AdEntity

#Region "Member Variables"
        ''' <summary>
        ''' Nothing means no value. No field gets a default apart from the Nothing every nullable
        ''' starts with.
        ''' </summary>
        Private _DocumentLogDetailId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Has the same type as b_DocumentLog.DocumentLogId, so it can hold that class's key
        ''' values.
        ''' </summary>
        Private _DocumentLogId As System.Nullable(Of Integer)
        Private _DocumentInSRId As System.Nullable(Of Integer)
        Private _Status As System.Nullable(Of Integer)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of Date)
        ''' <summary>
        ''' Spelled LastModifiedBy here but LastModifedBy in b_DocumentLog. Any code mapping by
        ''' property name has to use each class's own spelling.
        ''' </summary>
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)

#End Region
#Region "     Constructors      "
        ''' <summary>
        ''' Leaves all eight fields Nothing, for callers that set properties one by one.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Assigns each argument to its field exactly as passed, in the order of the field list,
        ''' with no validation.
        ''' </summary>
        Public Sub New(ByVal documentlogdetailid As System.Nullable(Of Integer), ByVal documentlogid As System.Nullable(Of Integer), ByVal documentinsrid As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))

            Me._DocumentLogDetailId = documentlogdetailid
            Me._DocumentLogId = documentlogid
            Me._DocumentInSRId = documentinsrid
            Me._Status = status
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region "      Public properties        "

        Public Overridable Property DocumentLogDetailId() As System.Nullable(Of Integer)
            Get
                Return _DocumentLogDetailId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DocumentLogDetailId = Value
            End Set
        End Property

        Public Overridable Property DocumentLogId() As System.Nullable(Of Integer)
            Get
                Return _DocumentLogId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DocumentLogId = Value
            End Set
        End Property

        Public Overridable Property DocumentInSRId() As System.Nullable(Of Integer)
            Get
                Return _DocumentInSRId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DocumentInSRId = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores any integer or Nothing; no range of allowed status values is enforced
        ''' here.
        ''' </summary>
        Public Overridable Property Status() As System.Nullable(Of Integer)
            Get
                Return _Status
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _Status = Value
            End Set
        End Property

        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property


#End Region

    End Class
End Namespace
