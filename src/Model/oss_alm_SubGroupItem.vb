' Holds one sub-group item record as a plain in-memory object, filled either all at once through
' the thirteen-argument constructor or field by field through the properties after the empty
' constructor. Every numeric, flag and date field is a Nullable value and the two text fields are
' Strings, so any field can be left unset. Nothing here validates, defaults or cross-checks
' values. Each property reads or writes exactly one backing field with no side effects, and all
' are Overridable, so a derived class may change that behavior.
Namespace Model
    Public Class oss_alm_SubGroupItem
        ''' <summary>
        ''' There is one backing field per property. Nothing (HasValue False) is the unset state for
        ''' every Nullable field, and the class never assigns a fallback value.
        ''' </summary>
        Private _SubGroupItemId As System.Nullable(Of Int32)
        Private _SubGroupId As System.Nullable(Of Int32)
        ''' <summary>
        ''' This has the same Int32 type as SubGroupItemId, but nothing here checks that it names an
        ''' existing item or differs from this item's own id.
        ''' </summary>
        Private _ParentSubGroupItemId As System.Nullable(Of Int32)
        Private _Code As String
        Private _SubGroupItemName As String
        Private _IsIndividual As System.Nullable(Of Boolean)
        Private _SequenceNo As System.Nullable(Of Int32)
        ''' <summary>
        ''' The two Decimal bounds are stored independently with no ordering enforced between them,
        ''' so a From of 500 and a To of 100 is kept exactly as given.
        ''' </summary>
        Private _SubTotalFrom As System.Nullable(Of Decimal)
        Private _SubTotalTo As System.Nullable(Of Decimal)
        ''' <summary>
        ''' The audit fields are only stored. Neither constructor stamps the current user or time,
        ''' so callers must supply them.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' This leaves every field unset: the Nullable fields have HasValue False, and Code and
        ''' SubGroupItemName are Nothing until their properties are assigned.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Each argument is copied into its field in declaration order with no checks. Several
        ''' arguments share the Int32 type, so swapping subgroupid and parentsubgroupitemid compiles
        ''' and silently stores the wrong ids.
        ''' </summary>
        Public Sub New(ByVal subgroupitemid As System.Nullable(Of Int32), ByVal subgroupid As System.Nullable(Of Int32), ByVal parentsubgroupitemid As System.Nullable(Of Int32), _
                        ByVal code As String, ByVal subgroupitemname As String, ByVal isindividual As System.Nullable(Of Boolean), ByVal sequenceno As System.Nullable(Of Int32), _
                        ByVal subtotalfrom As System.Nullable(Of Decimal), ByVal subtotalto As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

            _SubGroupItemId = subgroupitemid
            _SubGroupId = subgroupid
            _ParentSubGroupItemId = parentsubgroupitemid
            _Code = code
            _SubGroupItemName = subgroupitemname
            _IsIndividual = isindividual
            _SequenceNo = sequenceno
            _SubTotalFrom = subtotalfrom
            _SubTotalTo = subtotalto
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' A Nullable property that was never set returns a value with HasValue False. Callers must
        ''' check HasValue before reading .Value, which throws InvalidOperationException when unset.
        ''' </summary>
        Public Overridable Property SubGroupItemId() As System.Nullable(Of Int32)
            Get
                Return _SubGroupItemId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _SubGroupItemId = value
            End Set
        End Property

        Public Overridable Property SubGroupId() As System.Nullable(Of Int32)
            Get
                Return _SubGroupId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _SubGroupId = value
            End Set
        End Property

        Public Overridable Property ParentSubGroupItemId() As System.Nullable(Of Int32)
            Get
                Return _ParentSubGroupItemId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _ParentSubGroupItemId = value
            End Set
        End Property

        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        Public Overridable Property SubGroupItemName() As String
            Get
                Return _SubGroupItemName
            End Get
            Set(ByVal value As String)
                _SubGroupItemName = value
            End Set
        End Property

        ''' <summary>
        ''' This is a three-state flag: True, False or unset. A caller that writes only If
        ''' item.IsIndividual Then treats unset the same way as False.
        ''' </summary>
        Public Overridable Property IsIndividual() As System.Nullable(Of Boolean)
            Get
                Return _IsIndividual
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                _IsIndividual = value
            End Set
        End Property

        ''' <summary>
        ''' No uniqueness or ordering rule is kept here, so two items can hold the same SequenceNo.
        ''' </summary>
        Public Overridable Property SequenceNo() As System.Nullable(Of Int32)
            Get
                Return _SequenceNo
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _SequenceNo = value
            End Set
        End Property

        Public Overridable Property SubTotalFrom() As System.Nullable(Of Decimal)
            Get
                Return _SubTotalFrom
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _SubTotalFrom = value
            End Set
        End Property

        Public Overridable Property SubTotalTo() As System.Nullable(Of Decimal)
            Get
                Return _SubTotalTo
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _SubTotalTo = value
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

    End Class
End Namespace
