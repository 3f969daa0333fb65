' Holds one record that links a sub-group item id to an account head id with a Decimal percentage,
' plus creation and modification audit values. It is filled either by the eight-argument
' constructor or by setting properties after the empty constructor, and every field is a Nullable
' value that may stay unset. Each Overridable property simply stores or returns its backing field.
' Nothing here checks ranges or relationships between records.
Namespace Model
    Public Class oss_alm_SubGroupItemAccountHead
        Private _SubGroupItemAccountHeadId As System.Nullable(Of Int32)
        Private _SubGroupItemId As System.Nullable(Of Int32)
        Private _AccountHeadId As System.Nullable(Of Int32)
        ''' <summary>
        ''' The value is stored as given with no range check. The class neither limits it to 0
        ''' through 100 nor checks that the percentages of records sharing a SubGroupItemId add up
        ''' to any total.
        ''' </summary>
        Private _Percentage As System.Nullable(Of Decimal)
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' All eight fields start with HasValue False until they are set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Each argument is assigned to its field in declaration order. Because subgroupitemid and
        ''' accountheadid are both Int32, passing them swapped compiles and stores reversed links.
        ''' </summary>
        Public Sub New(ByVal subgroupitemaccountheadid As System.Nullable(Of Int32), ByVal subgroupitemid As System.Nullable(Of Int32), ByVal accountheadid As System.Nullable(Of Int32), _
                         ByVal percentage As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            _SubGroupItemAccountHeadId = subgroupitemaccountheadid
            _SubGroupItemId = subgroupitemid
            _AccountHeadId = accountheadid
            _Percentage = percentage
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        Public Overridable Property SubGroupItemAccountHeadId() As System.Nullable(Of Int32)
            Get
                Return _SubGroupItemAccountHeadId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _SubGroupItemAccountHeadId = value
            End Set
        End Property

        Public Overridable Property SubGroupItemId() As System.Nullable(Of Int32)
            Get
                Return _SubGroupItemId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _SubGroupItemId = value
            End Set
        End Property

        Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _AccountHeadId = value
            End Set
        End Property

        ''' <summary>
        ''' A stored 12.5 is returned as 12.5, so any conversion to a fraction such as 0.125 is left
        ''' to callers.
        ''' </summary>
        Public Overridable Property Percentage() As System.Nullable(Of Decimal)
            Get
                Return _Percentage
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _Percentage = value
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

        ''' <summary>
        ''' No setter here updates LastModifiedBy or LastModifiedOn, so changing another property
        ''' leaves both untouched.
        ''' </summary>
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
