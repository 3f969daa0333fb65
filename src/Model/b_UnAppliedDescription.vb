' Holds the values of one b_UnAppliedDescription row, which the data access class uses for
' inserts, updates, reads and DataTable conversion. Every field except the description string is
' Nullable, so "no value" can be told apart from any real value, and the update logic relies on
' that to leave unset columns unchanged.
Namespace Model

    ''' <summary>
    ''' Public property names must equal the table's column names, because the reflection-based
    ''' conversions look up columns by property name.
    ''' </summary>
    Public Class b_UnAppliedDescription

        Private _UnAppliedDescriptionId As Nullable(Of Integer)
        Private _UnAppliedDescription As String
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns all six fields as given, with no checks; passing Nothing leaves a field without
        ''' a value, as the parameterless constructor does.
        ''' </summary>
        Public Sub New(ByVal unapplieddescriptionid As Nullable(Of Integer), ByVal unapplieddescription As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._UnAppliedDescriptionId = unapplieddescriptionid
            Me._UnAppliedDescription = unapplieddescription
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Insert reports the new key through its ByRef output rather than setting this property.
        ''' Update and Delete read this property to target the row when no criteria is given.
        ''' </summary>
        Public Overridable Property UnAppliedDescriptionId() As Nullable(Of Integer)

            Get
                Return Me._UnAppliedDescriptionId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._UnAppliedDescriptionId = value
            End Set
        End Property

        Public Overridable Property UnAppliedDescription() As String

            Get
                Return Me._UnAppliedDescription
            End Get
            Set(ByVal value As String)
                Me._UnAppliedDescription = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As Nullable(Of Integer)

            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        Public Overridable Property CreatedOn() As Nullable(Of DateTime)

            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)

            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)

            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property
    End Class

End Namespace
