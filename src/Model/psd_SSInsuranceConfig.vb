Namespace Model

''' <summary>
''' Object of psd_SSInsuranceConfig.
''' </summary>
Public Class psd_SSInsuranceConfig
    Inherits Pelravia.Bank.Model.AdEntity

#Region "Member Variables"
    ''' <summary>
    ''' Each numeric member is Nullable(Of Integer), so Nothing means "no value" and is distinct
    ''' from 0. After the parameterless constructor every field, numeric or String, starts as
    ''' Nothing.
    ''' </summary>
    Private _SSInsuranceConfigId As System.Nullable(Of Integer)
    Private _SheetNo As System.Nullable(Of Integer)
    Private _HeadId As System.Nullable(Of Integer)
    Private _HeadName As String
    Private _FieldName As String
    Private _ControlName As String
    ''' <summary>
    ''' RowNo, ColNo and ColSeq are stored independently. Nothing here checks that they are positive
    ''' or that a combination is unique across objects.
    ''' </summary>
    Private _RowNo As System.Nullable(Of Integer)
    Private _ColNo As System.Nullable(Of Integer)
    Private _ColSeq As System.Nullable(Of Integer)
    ''' <summary>
    ''' IsBold, IsFormulaField, Enabled and ReadOnly are integers rather than Booleans, and this
    ''' class accepts any integer or Nothing for them. Readers should test HasValue or use
    ''' GetValueOrDefault before comparing.
    ''' </summary>
    Private _IsBold As System.Nullable(Of Integer)
    Private _IsFormulaField As System.Nullable(Of Integer)
    Private _Enabled As System.Nullable(Of Integer)
    Private _ReadOnly As System.Nullable(Of Integer)
    Private _Caption As String

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies all fourteen arguments into the fields by position, with no checking. Ten of the
    ''' parameters share the type Nullable(Of Integer), so swapping two of them still compiles and
    ''' quietly stores values in the wrong fields; named arguments guard against this. For example,
    ''' passing Nothing as rowno leaves RowNo.HasValue False.
    ''' </summary>
    Public Sub New(ByVal ssinsuranceconfigid As System.Nullable(Of Integer), ByVal sheetno As System.Nullable(Of Integer), ByVal headid As System.Nullable(Of Integer), ByVal headname As String, ByVal fieldname As String, ByVal controlname As String, ByVal rowno As System.Nullable(Of Integer), ByVal colno As System.Nullable(Of Integer), ByVal colseq As System.Nullable(Of Integer), ByVal isbold As System.Nullable(Of Integer), ByVal isformulafield As System.Nullable(Of Integer), ByVal enabled As System.Nullable(Of Integer), ByVal [readonly] As System.Nullable(Of Integer), ByVal caption As String)
        Me._SSInsuranceConfigId = ssinsuranceconfigid
        Me._SheetNo = sheetno
        Me._HeadId = headid
        Me._HeadName = headname
        Me._FieldName = fieldname
        Me._ControlName = controlname
        Me._RowNo = rowno
        Me._ColNo = colno
        Me._ColSeq = colseq
        Me._IsBold = isbold
        Me._IsFormulaField = isformulafield
        Me._Enabled = enabled
        ' The parameter name is bracketed because ReadOnly is a Visual Basic keyword; the matching
        ' property is escaped the same way.
        Me._ReadOnly = [readonly]
        Me._Caption = caption
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Like every property in this class, this is Overridable. Its setter stores the value exactly
    ''' as given, and its getter returns the stored field unchanged. Any validation must come from
    ''' the caller or from an override in a derived class.
    ''' </summary>
    Public Overridable Property SSInsuranceConfigId() As System.Nullable(Of Integer)
        Get
            Return Me._SSInsuranceConfigId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _SSInsuranceConfigId = Value
        End Set
    End Property

    Public Overridable Property SheetNo() As System.Nullable(Of Integer)
        Get
            Return Me._SheetNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _SheetNo = Value
        End Set
    End Property

    Public Overridable Property HeadId() As System.Nullable(Of Integer)
        Get
            Return Me._HeadId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _HeadId = Value
        End Set
    End Property

    ''' <summary>
    ''' HeadName is held separately from HeadId. Setting one leaves the other untouched, so keeping
    ''' the pair consistent is up to the caller.
    ''' </summary>
    Public Overridable Property HeadName() As String
        Get
            Return Me._HeadName
        End Get
        Set(ByVal Value As String)
            _HeadName = Value
        End Set
    End Property

    Public Overridable Property FieldName() As String
        Get
            Return Me._FieldName
        End Get
        Set(ByVal Value As String)
            _FieldName = Value
        End Set
    End Property

    ''' <summary>
    ''' ControlName and FieldName are kept as given, without trimming or case changes, and may be
    ''' Nothing.
    ''' </summary>
    Public Overridable Property ControlName() As String
        Get
            Return Me._ControlName
        End Get
        Set(ByVal Value As String)
            _ControlName = Value
        End Set
    End Property

    Public Overridable Property RowNo() As System.Nullable(Of Integer)
        Get
            Return Me._RowNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _RowNo = Value
        End Set
    End Property

    Public Overridable Property ColNo() As System.Nullable(Of Integer)
        Get
            Return Me._ColNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ColNo = Value
        End Set
    End Property

    Public Overridable Property ColSeq() As System.Nullable(Of Integer)
        Get
            Return Me._ColSeq
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ColSeq = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting IsBold to Nothing clears the value; it does not set it to 0.
    ''' </summary>
    Public Overridable Property IsBold() As System.Nullable(Of Integer)
        Get
            Return Me._IsBold
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _IsBold = Value
        End Set
    End Property

    Public Overridable Property IsFormulaField() As System.Nullable(Of Integer)
        Get
            Return Me._IsFormulaField
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _IsFormulaField = Value
        End Set
    End Property

    Public Overridable Property Enabled() As System.Nullable(Of Integer)
        Get
            Return Me._Enabled
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' The property name is escaped with brackets because ReadOnly is a keyword.
    ''' </summary>
    Public Overridable Property [ReadOnly]() As System.Nullable(Of Integer)
        Get
            Return Me._ReadOnly
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ReadOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Caption stays Nothing unless it is set here or passed to the full constructor.
    ''' </summary>
    Public Overridable Property Caption() As String
        Get
            Return Me._Caption
        End Get
        Set(ByVal Value As String)
            _Caption = Value
        End Set
    End Property

#End Region

End Class
End Namespace
