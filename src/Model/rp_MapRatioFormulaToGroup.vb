Namespace Model
''' <summary>
''' Class rp_MapRatioFormulaToGroup.
''' </summary>
Public Class rp_MapRatioFormulaToGroup


#Region "Constructors"
    ''' <summary>
    ''' Constructor definition for class rp_MapRatioFormulaToGroup
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Constructor definition for class rp_MapRatioFormulaToGroup
    ''' </summary>
    Public Sub New(ByVal groupratioformulaid As System.Nullable(Of Integer), ByVal groupid As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal lastmodifyon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer))
        Me._GroupRatioFormulaId = groupratioformulaid
        Me._GroupId = groupid
        Me._RatioFormulaBuilderId = ratioformulabuilderid
        Me._CreatedOn = createdon
        Me._CreatedBy = createdby
        Me._LastModifyOn = lastmodifyon
        Me._LastModifiedBy = lastmodifiedby
    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Declaration of private member _GroupRatioFormulaId of type int.
    ''' </summary>
    Private _GroupRatioFormulaId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Declaration of public property GroupRatioFormulaId of type int.
    ''' </summary>
    Public Overridable Property GroupRatioFormulaId() As System.Nullable(Of Integer)
        Get
            Return _GroupRatioFormulaId
        End Get
        Set(value As System.Nullable(Of Integer))
            _GroupRatioFormulaId = value
        End Set
    End Property

    ''' <summary>
    ''' Declaration of private member _GroupId of type int.
    ''' </summary>
    Private _GroupId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Declaration of public property GroupId of type int.
    ''' </summary>
    Public Overridable Property GroupId() As System.Nullable(Of Integer)
        Get
            Return _GroupId
        End Get
        Set(value As System.Nullable(Of Integer))
            _GroupId = value
        End Set
    End Property

    ''' <summary>
    ''' Declaration of private member _RatioFormulaBuilderId of type int.
    ''' </summary>
    Private _RatioFormulaBuilderId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Declaration of public property RatioFormulaBuilderId of type int.
    ''' </summary>
    Public Overridable Property RatioFormulaBuilderId() As System.Nullable(Of Integer)
        Get
            Return _RatioFormulaBuilderId
        End Get
        Set(value As System.Nullable(Of Integer))
            _RatioFormulaBuilderId = value
        End Set
    End Property

    ''' <summary>
    ''' Declaration of private member _CreatedOn of type DateTime.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Declaration of public property CreatedOn of type DateTime.
    ''' </summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Declaration of private member _CreatedBy of type int.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' Declaration of public property CreatedBy of type int.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Declaration of private member _LastModifyOn of type DateTime.
    ''' </summary>
    Private _LastModifyOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Declaration of public property LastModifyOn of type DateTime.
    ''' </summary>
    Public Overridable Property LastModifyOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifyOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _LastModifyOn = value
        End Set
    End Property

    ''' <summary>
    ''' Declaration of private member _LastModifiedBy of type int.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' Declaration of public property LastModifiedBy of type int.
    ''' </summary>
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

#End Region

End Class
End Namespace
