Imports System

Namespace Model
	''' <summary>
	''' Holds one link record: an object name, a range text and a row and column number. The strings
	''' are plain, and the numbers and the key are Nullable, so Nothing means "not set".
	''' </summary>
	Public Class psd_SSAnalysisLink
		Inherits AdEntity

#Region "Model Properties"
	
	Private _SSAnalysisLinkId As System.Nullable(Of Integer)
	Private _ObjName As String
	Private _Range As String
	''' <summary>
	''' RowNumber and ColNumber are Nullable, so a link can have no position without using a
	''' sentinel number.
	''' </summary>
	Private _RowNumber As System.Nullable(Of Integer)
	Private _ColNumber As System.Nullable(Of Integer)

#End Region  ' Model Properties

#Region "Model Methods"
	
	Public Sub New()
	
	End Sub
	
	''' <summary>
	''' Copies all five arguments as given. No validation ties Range to RowNumber or ColNumber.
	''' </summary>
	Public Sub New(ByVal ssanalysislinkid As System.Nullable(Of Integer), ByVal objname As String, ByVal range As String, ByVal rownumber As System.Nullable(Of Integer), ByVal colnumber As System.Nullable(Of Integer))
		_SSAnalysisLinkId = ssanalysislinkid
		_ObjName = objname
		_Range = range
		_RowNumber = rownumber
		_ColNumber = colnumber
	End Sub

#End Region  'Model Methods
	
#Region "Model Accessors"

	Public Overridable Property SSAnalysisLinkId() As System.Nullable(Of Integer)
		Get
			Return _SSAnalysisLinkId
		End Get
		Set(byVal value As System.Nullable(Of Integer))
			_SSAnalysisLinkId = value
		End Set
	End Property

	Public Overridable Property ObjName() As String
		Get
			Return _ObjName
		End Get
		Set(byVal value As String)
			_ObjName = value
		End Set
	End Property

	''' <summary>
	''' Range is kept as free text. Nothing in this class parses it or checks it against RowNumber
	''' and ColNumber.
	''' </summary>
	Public Overridable Property Range() As String
		Get
			Return _Range
		End Get
		Set(byVal value As String)
			_Range = value
		End Set
	End Property

	Public Overridable Property RowNumber() As System.Nullable(Of Integer)
		Get
			Return _RowNumber
		End Get
		Set(byVal value As System.Nullable(Of Integer))
			_RowNumber = value
		End Set
	End Property

	Public Overridable Property ColNumber() As System.Nullable(Of Integer)
		Get
			Return _ColNumber
		End Get
		Set(byVal value As System.Nullable(Of Integer))
			_ColNumber = value
		End Set
	End Property

#End Region  ' Model Accessors
	
	End Class
End Namespace
