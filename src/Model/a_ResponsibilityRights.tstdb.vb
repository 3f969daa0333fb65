' Holds one row that grants a responsibility access to a menu entry, with the same created and
' modified audit fields as a_ModuleMenuMap. Unlike that class, it has no base class and no column
' attributes, so its properties carry no database metadata. Each property is a plain Overridable
' wrapper over a Nullable field. The empty constructor leaves all fields Nothing, and the full one
' copies its arguments straight in.
Namespace Model
Public Class a_ResponsibilityRights
    #Region "Member Variable Declarations"
    ''' <summary>
    ''' Decimal, like MenuId here and in a_ModuleMenuMap, while ResponsibilityId is Integer.
    ''' </summary>
    Private _ResponsibilityRightsId As System.Nullable(Of Decimal)
    Private _MenuId As System.Nullable(Of Decimal)
    Private _ResponsibilityId As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifyBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region
#Region "Constructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are assigned in field order without checks. Three Integer, two Decimal and two
    ''' DateTime parameters can be swapped within their type without a compile error.
    ''' </summary>
    Public Sub New([responsibilityrightsid] As System.Nullable(Of Decimal), [menuid] As System.Nullable(Of Decimal), [responsibilityid] As System.Nullable(Of Integer), [createdby] As System.Nullable(Of Integer), [createdon] As System.Nullable(Of DateTime), [lastmodifyby] As System.Nullable(Of Integer), [lastmodifiedon] As System.Nullable(Of DateTime))
        Me._ResponsibilityRightsId = [responsibilityrightsid]
        Me._MenuId = [menuid]
        Me._ResponsibilityId = [responsibilityid]
        Me._CreatedBy = [createdby]
        Me._CreatedOn = [createdon]
        Me._LastModifyBy = [lastmodifyby]
        Me._LastModifiedOn = [lastmodifiedon]
    End Sub

#End Region
#Region "Public Properties"

    Public Overridable Property ResponsibilityRightsId() As System.Nullable(Of Decimal)
        Get
            Return _ResponsibilityRightsId
        End Get
        Set(value As System.Nullable(Of Decimal))
            _ResponsibilityRightsId = Value
        End Set
    End Property

    Public Overridable Property MenuId() As System.Nullable(Of Decimal)
        Get
            Return _MenuId
        End Get
        Set(value As System.Nullable(Of Decimal))
            _MenuId = Value
        End Set
    End Property

    Public Overridable Property ResponsibilityId() As System.Nullable(Of Integer)
        Get
            Return _ResponsibilityId
        End Get
        Set(value As System.Nullable(Of Integer))
            _ResponsibilityId = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Named LastModifyBy, while a_ModuleMenuMap uses LastModifiedBy, so code that matches
    ''' properties by name between the two classes will not pair these.
    ''' </summary>
    Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _LastModifyBy = Value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
#End Region
End Class
End Namespace
