' Holds one record of ten nullable integers and four strings, with no behaviour beyond storing and
' returning them. A caller builds an instance either empty, then fills it through the properties,
' or all at once through the positional constructor. Each property reads or writes its own private
' field directly, so no state is shared between members and calls may come in any order. Nothing
' is checked or converted, and whatever is stored comes back unchanged.
Namespace Model
    Public Class psd_BGAppraisalConfig
        Inherits AdEntity
        ''' <summary>
        ''' The numeric fields are Nullable(Of Integer), so "no value" stays distinct from 0, and no
        ''' range is enforced anywhere in this class.
        ''' </summary>
        Private _BGAppraisalConfigId As Nullable(Of Integer)
        Private _SheetNo As Nullable(Of Integer)
        Private _HeadId As Nullable(Of Integer)
        ''' <summary>
        ''' Three string fields share one declaration; each starts as Nothing until assigned.
        ''' </summary>
        Private _HeadName, _FieldName, _ControlName As String
        Private _RowNo As Nullable(Of Integer)
        Private _ColNo As Nullable(Of Integer)
        Private _ColSeq As Nullable(Of Integer)
        ''' <summary>
        ''' IsBold, IsFormulaField, Enabled and ReadOnly are integers rather than Boolean, so any
        ''' integer is accepted. How values such as 0, 1 or 2 are read is left entirely to callers.
        ''' </summary>
        Private _IsBold As Nullable(Of Integer)
        Private _IsFormulaField As Nullable(Of Integer)
        Private _Enabled As Nullable(Of Integer)
        Private _ReadOnly As Nullable(Of Integer)
        Private _Caption As String

        ''' <summary>
        ''' Leaves every nullable field without a value and every string as Nothing, so HasValue is
        ''' False on each numeric property until it is set.
        ''' </summary>
        Public Sub New()
            ' Default Constructor
        End Sub

        ''' <summary>
        ''' Takes all fourteen values by position and copies each straight into its field, with no
        ''' checks. Ten parameters share the type Nullable(Of Integer), so passing rowno and colno
        ''' in swapped order still compiles and silently stores them in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal bgappraisalconfigid As Nullable(Of Integer), ByVal sheetno As Nullable(Of Integer), ByVal headid As Nullable(Of Integer), ByVal headname As String, ByVal fieldname As String, ByVal controlname As String, ByVal rowno As Nullable(Of Integer), ByVal colno As Nullable(Of Integer), ByVal colseq As Nullable(Of Integer), ByVal isbold As Nullable(Of Integer), ByVal isformulafield As Nullable(Of Integer), ByVal enabled As Nullable(Of Integer), ByVal [readonly] As Nullable(Of Integer), ByVal caption As String)
            _BGAppraisalConfigId = bgappraisalconfigid
            _SheetNo = sheetno
            _HeadId = headid
            _HeadName = headname
            _FieldName = fieldname
            _ControlName = controlname
            _RowNo = rowno
            _ColNo = colno
            _ColSeq = colseq
            _IsBold = isbold
            _IsFormulaField = isformulafield
            _Enabled = enabled
            ' The parameter is bracketed because ReadOnly is a Visual Basic keyword, and the same
            ' escaping is needed at every use.
            _ReadOnly = [readonly]
            _Caption = caption
        End Sub

        ''' <summary>
        ''' Every property is Overridable, so a subclass can replace the plain pass-through get and
        ''' set. Here a value set is returned exactly as given, Nothing included.
        ''' </summary>
        Public Overridable Property BGAppraisalConfigId() As Nullable(Of Integer)
            Get
                Return _BGAppraisalConfigId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _BGAppraisalConfigId = value
            End Set
        End Property

        Public Overridable Property SheetNo() As Nullable(Of Integer)
            Get
                Return _SheetNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _SheetNo = value
            End Set
        End Property

        Public Overridable Property HeadId() As Nullable(Of Integer)
            Get
                Return _HeadId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _HeadId = value
            End Set
        End Property

        Public Overridable Property HeadName() As String
            Get
                Return _HeadName
            End Get
            Set(ByVal value As String)
                _HeadName = value
            End Set
        End Property

        Public Overridable Property FieldName() As String
            Get
                Return _FieldName
            End Get
            Set(ByVal value As String)
                _FieldName = value
            End Set
        End Property

        Public Overridable Property ControlName() As String
            Get
                Return _ControlName
            End Get
            Set(ByVal value As String)
                _ControlName = value
            End Set
        End Property

        Public Overridable Property RowNo() As Nullable(Of Integer)
            Get
                Return _RowNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _RowNo = value
            End Set
        End Property

        Public Overridable Property ColNo() As Nullable(Of Integer)
            Get
                Return _ColNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ColNo = value
            End Set
        End Property

        Public Overridable Property ColSeq() As Nullable(Of Integer)
            Get
                Return _ColSeq
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ColSeq = value
            End Set
        End Property

        Public Overridable Property IsBold() As Nullable(Of Integer)
            Get
                Return _IsBold
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _IsBold = value
            End Set
        End Property

        Public Overridable Property IsFormulaField() As Nullable(Of Integer)
            Get
                Return _IsFormulaField
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _IsFormulaField = value
            End Set
        End Property

        Public Overridable Property Enabled() As Nullable(Of Integer)
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' Brackets let the keyword ReadOnly serve as a property name, and callers must also write
        ''' it as [ReadOnly] or qualify it.
        ''' </summary>
        Public Overridable Property [ReadOnly]() As Nullable(Of Integer)
            Get
                Return _ReadOnly
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ReadOnly = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other strings, Caption may be Nothing or empty, since the setter stores
        ''' whatever it receives.
        ''' </summary>
        Public Overridable Property Caption() As String
            Get
                Return _Caption
            End Get
            Set(ByVal value As String)
                _Caption = value
            End Set
        End Property

    End Class
End Namespace
