' Holds one record of fourteen values: ten nullable integers and four strings, with a blank
' constructor and a full one that fills every field at once. Each value is read and written
' through an Overridable property that only passes the field through. No property checks or
' changes its input. The class adds no behaviour of its own beyond what it inherits from AdEntity.
Imports Microsoft.VisualBasic
Imports System.Xml.Serialization


Imports AdDataAccess.AdDataAccessHelper

Imports Pelravia.Bank.Model

Namespace Model
	
	
	Public Class psd_SSAnalysisConfig
		Inherits AdEntity
		''' <summary>
		''' New Nullable(Of Integer) starts with no value, so HasValue is False until something is
		''' assigned. Every integer field starts this way, which keeps a missing value distinct from
		''' zero.
		''' </summary>
		Private _SSAnalysisConfigId As New Nullable(Of Integer)
		Private _SheetNo As New Nullable(Of Integer)
		Private _HeadId As New Nullable(Of Integer)
		''' <summary>
		''' The string fields have no initializer, so they start as Nothing rather than an empty
		''' string.
		''' </summary>
		Private _HeadName As String
		Private _FieldName As String
		Private _ControlName As String
		Private _RowNo As New Nullable(Of Integer)
		Private _ColNo As New Nullable(Of Integer)
		Private _ColSeq As New Nullable(Of Integer)
		''' <summary>
		''' These four fields hold integers, not Booleans, and nothing here limits them to 0 or 1.
		''' Any integer, or no value, is stored and returned unchanged.
		''' </summary>
		Private _IsBold As New Nullable(Of Integer)
		Private _IsFormulaField As New Nullable(Of Integer)
		Private _Enabled As New Nullable(Of Integer)
		Private _ReadOnly As New Nullable(Of Integer)
		Private _Caption As String


		''' <summary>
		''' Leaves every field at its default, for callers that create the object first and then set
		''' properties one at a time.
		''' </summary>
		Public Sub New()

		End Sub
		''' <summary>
		''' The parameters follow the same order as the fields, and each is copied into its field
		''' without checks. For example, passing Nothing for sheetno leaves SheetNo with HasValue
		''' False. The readonly parameter is bracketed because ReadOnly is a Visual Basic keyword.
		''' </summary>
		Public Sub New(ByVal ssanalysisconfigid as Nullable(Of Integer), ByVal sheetno as Nullable(Of Integer), ByVal headid as Nullable(Of Integer), ByVal headname as String, ByVal fieldname as String, ByVal controlname as String, ByVal rowno as Nullable(Of Integer), ByVal colno as Nullable(Of Integer), ByVal colseq as Nullable(Of Integer), ByVal isbold as Nullable(Of Integer), ByVal isformulafield as Nullable(Of Integer), ByVal enabled as Nullable(Of Integer), ByVal [readonly] as Nullable(Of Integer), ByVal caption as String)
			Me._SSAnalysisConfigId = ssanalysisconfigid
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
			Me._ReadOnly = [readonly]
			Me._Caption = caption

		End Sub


        ''' <summary>
        ''' A derived class can override this property, as it can every other property here. In this
        ''' class the getter returns the field and the setter stores the value as given.
        ''' </summary>
        Public Overridable Property SSAnalysisConfigId() As Nullable(Of Integer)
            Get
                Return Me._SSAnalysisConfigId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._SSAnalysisConfigId = Value
            End Set
        End Property
        
        
        Public Overridable Property SheetNo() As Nullable(Of Integer)
            Get
                Return Me._SheetNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._SheetNo = Value
            End Set
        End Property
        
        
        Public Overridable Property HeadId() As Nullable(Of Integer)
            Get
                Return Me._HeadId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._HeadId = Value
            End Set
        End Property
        
        
        Public Overridable Property HeadName() As String
            Get
                Return Me._HeadName
            End Get
            Set(ByVal value As String)
                Me._HeadName = Value
            End Set
        End Property
        
        
        Public Overridable Property FieldName() As String
            Get
                Return Me._FieldName
            End Get
            Set(ByVal value As String)
                Me._FieldName = Value
            End Set
        End Property
        
        
        Public Overridable Property ControlName() As String
            Get
                Return Me._ControlName
            End Get
            Set(ByVal value As String)
                Me._ControlName = Value
            End Set
        End Property
        
        
        ''' <summary>
        ''' RowNo, ColNo and ColSeq have no range checks, so zero, negative numbers and no value are
        ''' all accepted.
        ''' </summary>
        Public Overridable Property RowNo() As Nullable(Of Integer)
            Get
                Return Me._RowNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._RowNo = Value
            End Set
        End Property
        
        
        Public Overridable Property ColNo() As Nullable(Of Integer)
            Get
                Return Me._ColNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._ColNo = Value
            End Set
        End Property
        
        
        Public Overridable Property ColSeq() As Nullable(Of Integer)
            Get
                Return Me._ColSeq
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._ColSeq = Value
            End Set
        End Property
        
        
        Public Overridable Property IsBold() As Nullable(Of Integer)
            Get
                Return Me._IsBold
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._IsBold = Value
            End Set
        End Property
        
        
        Public Overridable Property IsFormulaField() As Nullable(Of Integer)
            Get
                Return Me._IsFormulaField
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._IsFormulaField = Value
            End Set
        End Property
        
        
        Public Overridable Property Enabled() As Nullable(Of Integer)
            Get
                Return Me._Enabled
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._Enabled = Value
            End Set
        End Property
        
        
        ''' <summary>
        ''' The brackets let the keyword ReadOnly serve as the property name, so callers use the
        ''' plain name ReadOnly.
        ''' </summary>
        Public Overridable Property [ReadOnly]() As Nullable(Of Integer)
            Get
                Return Me._ReadOnly
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._ReadOnly = Value
            End Set
        End Property
        
        
        ''' <summary>
        ''' Caption is stored exactly as given; Nothing and an empty string are both kept unchanged.
        ''' </summary>
        Public Overridable Property Caption() As String
            Get
                Return Me._Caption
            End Get
            Set(ByVal value As String)
                Me._Caption = Value
            End Set
        End Property
        
	End Class
	
End Namespace
