Imports Pelravia.Bank.Model

Namespace Model
''' <summary>
''' Holds four values for a subreport entry: two nullable integer identifiers, a file name and a
''' nullable data table index, adding no behaviour of its own beyond what AdEntity supplies.
''' </summary>
Public Class b_CustomizedReportSubreports
	Inherits AdEntity

#Region "Declarations"

	''' <summary>
	''' After the default constructor all three Integer? fields are Nothing, so readers must check
	''' HasValue before using them.
	''' </summary>
	Private _CustomizedReportSubreportId As Integer?
	Private _CustomizedReportId As Integer?
	Private _SubReportFileName As String
	Private _DataTableIndex As Integer?
#End Region

#Region "Ctors"

	''' <summary>
	''' Default ctor
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' All args ctor
	''' </summary>
	Public Sub New(ByVal customizedreportsubreportid As Integer?, ByVal customizedreportid As Integer?, ByVal subreportfilename As String, ByVal datatableindex As Integer?)
		' Arguments are stored exactly as passed, with no validation, so Nothing or negative
		' values are kept unchanged.
		_CustomizedReportSubreportId = customizedreportsubreportid
		_CustomizedReportId = customizedreportid
		' The file name may be Nothing or empty; nothing here checks it.
		_SubReportFileName = subreportfilename
		_DataTableIndex = datatableindex
	End Sub

#End Region

#Region "Public Properties"

	''' <summary>
	''' CustomizedReportSubreportId
	''' </summary>
	Public Overridable Property CustomizedReportSubreportId As Integer?
		Get 
			' These base property versions only read and write the backing field; being
			' Overridable, a derived type can intercept access.
			Return _CustomizedReportSubreportId
		End Get
		Set(ByVal value As Integer?)
			_CustomizedReportSubreportId = value
		End Set
	End Property

	''' <summary>
	''' CustomizedReportId
	''' </summary>
	Public Overridable Property CustomizedReportId As Integer?
		Get 
			Return _CustomizedReportId
		End Get
		Set(ByVal value As Integer?)
			_CustomizedReportId = value
		End Set
	End Property

	''' <summary>
	''' SubReportFileName
	''' </summary>
	Public Overridable Property SubReportFileName As String
		Get 
			Return _SubReportFileName
		End Get
		Set(ByVal value As String)
			_SubReportFileName = value
		End Set
	End Property

	''' <summary>
	''' DataTableIndex
	''' </summary>
	Public Overridable Property DataTableIndex As Integer?
		Get 
			Return _DataTableIndex
		End Get
		Set(ByVal value As Integer?)
			' Any value, including Nothing or a negative number, is accepted; nothing here checks
			' it against a data table.
			_DataTableIndex = value
		End Set
	End Property


#End Region


End Class
End Namespace
