Imports System

Namespace Model
	''' <summary>
	''' Holds the values of one psd_SSAnalysisData row. Every field is Nullable, so Nothing means
	''' "not set". The data access class stores that as NULL on insert and skips the column on
	''' update.
	''' </summary>
	Public Class psd_SSAnalysisData
		Inherits AdEntity

#Region "Model Properties"
	
	''' <summary>
	''' SSAnalysisDataId is filled when rows are read back. Update and Delete match on it when no
	''' criteria are given, and Insert never writes it.
	''' </summary>
	Private _SSAnalysisDataId As System.Nullable(Of Integer)
	Private _BankId As System.Nullable(Of Integer)
	Private _SSAnalysisConfigId As System.Nullable(Of Integer)
	''' <summary>
	''' Both DateTime.MinValue and Nothing end up as NULL when inserted, but on update only the
	''' MinValue sentinel writes NULL.
	''' </summary>
	Private _AnalysisDate As System.Nullable(Of Date)
	Private _DataValue As System.Nullable(Of Decimal)

#End Region  ' Model Properties

#Region "Model Methods"
	
	Public Sub New()
	
	End Sub
	
	''' <summary>
	''' Assigns all five values exactly as passed, with no checks, so Nothing arguments leave those
	''' fields unset.
	''' </summary>
	Public Sub New(ByVal ssanalysisdataid As System.Nullable(Of Integer), ByVal bankid As System.Nullable(Of Integer), ByVal ssanalysisconfigid As System.Nullable(Of Integer), ByVal analysisdate As System.Nullable(Of Date), ByVal datavalue As System.Nullable(Of Decimal))
		_SSAnalysisDataId = ssanalysisdataid
		_BankId = bankid
		_SSAnalysisConfigId = ssanalysisconfigid
		_AnalysisDate = analysisdate
		_DataValue = datavalue
	End Sub

#End Region  'Model Methods
	
#Region "Model Accessors"

	''' <summary>
	''' The reflection helpers read and write these properties by name, so renaming one also means
	''' renaming the matching table column.
	''' </summary>
	Public Overridable Property SSAnalysisDataId() As System.Nullable(Of Integer)
		Get
			Return _SSAnalysisDataId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SSAnalysisDataId = value
		End Set
	End Property

	Public Overridable Property BankId() As System.Nullable(Of Integer)
		Get
			Return _BankId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_BankId = value
		End Set
	End Property

	Public Overridable Property SSAnalysisConfigId() As System.Nullable(Of Integer)
		Get
			Return _SSAnalysisConfigId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SSAnalysisConfigId = value
		End Set
	End Property

	Public Overridable Property AnalysisDate() As System.Nullable(Of Date)
		Get
			Return _AnalysisDate
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_AnalysisDate = value
		End Set
	End Property

	Public Overridable Property DataValue() As System.Nullable(Of Decimal)
		Get
			Return _DataValue
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_DataValue = value
		End Set
	End Property

#End Region  ' Model Accessors
	
	End Class
End Namespace
