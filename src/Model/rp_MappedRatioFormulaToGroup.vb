Namespace Model
''' <summary>
''' Holds one mapping that links a GroupId to a RatioFormulaBuilderId, together with creation and
''' modification fields. There is no logic beyond storing values: each property simply reads or
''' writes its backing field.
''' </summary>
Public Class rp_MappedRatioFormulaToGroup

#Region "Variables"
    ''' <summary>
    ''' Every field is nullable, so a new instance starts with all values Nothing, and an unset
    ''' value can be told apart from zero or a real date.
    ''' </summary>
    Private _GroupRatioFormulaId As Nullable(Of Integer)
    Private _GroupId As Nullable(Of Integer)
    Private _RatioFormulaBuilderId As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _CreatedBy As Nullable(Of Integer)
    Private _LastModifyOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
#End Region


#Region "Constructors"
    ''' <summary>
    '''  Initializes a new instance of the rp_MappedRatioFormulaToGroup class.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    '''  Initializes a new instance of the rp_MappedRatioFormulaToGroup class.
    ''' </summary>
    Public Sub New(ByVal groupratioformulaid As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByVal ratioformulabuilderid As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal createdby As Nullable(Of Integer), ByVal lastmodifyon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer))
        ' The full constructor copies each argument unchanged and does not validate; any argument
        ' may be Nothing.
        _GroupRatioFormulaId = groupratioformulaid
        _GroupId = groupid
        _RatioFormulaBuilderId = ratioformulabuilderid
        _CreatedOn = createdon
        _CreatedBy = createdby
        _LastModifyOn = lastmodifyon
        _LastModifiedBy = lastmodifiedby
    End Sub


#End Region

#Region "Properties"
    ''' <summary>
    ''' Each property passes straight through to its field, and assigning Nothing clears the value.
    ''' </summary>
    Public Overridable Property GroupRatioFormulaId() As Nullable(Of Integer)
      Get
          Return _GroupRatioFormulaId
      End Get
          Set(value As Nullable(Of Integer))
              _GroupRatioFormulaId = value
          End Set
    End Property

    Public Overridable Property GroupId() As Nullable(Of Integer)
      Get
          Return _GroupId
      End Get
          Set(value As Nullable(Of Integer))
              _GroupId = value
          End Set
    End Property

    Public Overridable Property RatioFormulaBuilderId() As Nullable(Of Integer)
      Get
          Return _RatioFormulaBuilderId
      End Get
          Set(value As Nullable(Of Integer))
              _RatioFormulaBuilderId = value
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

    Public Overridable Property CreatedBy() As Nullable(Of Integer)
      Get
          Return _CreatedBy
      End Get
          Set(value As Nullable(Of Integer))
              _CreatedBy = value
          End Set
    End Property

    ''' <summary>
    ''' This property is spelled LastModifyOn, not LastModifiedOn as on rp_Groups, so code that
    ''' matches columns to properties by name must use this exact spelling.
    ''' </summary>
    Public Overridable Property LastModifyOn() As Nullable(Of DateTime)
      Get
          Return _LastModifyOn
      End Get
          Set(value As Nullable(Of DateTime))
              _LastModifyOn = value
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


#End Region

End Class
End Namespace
