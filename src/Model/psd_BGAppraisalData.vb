' Holds one row of the psd_BGAppraisalData table as an AdEntity, with a nullable field for each
' numeric or date column and a string for DataValue. The data access class fills it by column name
' and builds SQL from which values are present.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
		
	Public Class psd_BGAppraisalData
		Inherits AdEntity
		#Region "Member Variables"
		''' <summary>
		''' Nullable fields let "not set" differ from zero, and Update skips any field that is
		''' Nothing.
		''' </summary>
		Private _BGAppraisalDataId As Nullable(Of Int32)
		Private _BankId As Nullable(Of Int32)
		Private _BGAppraisalConfigId As Nullable(Of Int32)
		Private _AnalysisDate As Nullable(Of DateTime)
		Private _DataValue As String
		#End Region
		#Region "Constructors"
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Assigns the backing fields directly, so the arguments reach the same storage the
		''' property setters use.
		''' </summary>
		Public Sub New(bgappraisaldataid As Nullable(Of Int32), bankid As Nullable(Of Int32), bgappraisalconfigid As Nullable(Of Int32), analysisdate As Nullable(Of DateTime), datavalue As String)
			Me._BGAppraisalDataId = bgappraisaldataid
			Me._BankId = bankid
			Me._BGAppraisalConfigId = bgappraisalconfigid
			Me._AnalysisDate = analysisdate
			Me._DataValue = datavalue
		End Sub
		#End Region
		#Region "Public Properties"
		''' <summary>
		''' The properties only read and write their fields, and ToListOfObjects and ToDataTable
		''' match them to columns by name, so renaming a property changes which column it maps to.
		''' </summary>
		Public Overridable Property BGAppraisalDataId() As Nullable(Of Int32)
			Get
				Return _BGAppraisalDataId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_BGAppraisalDataId = value
			End Set
		End Property
		Public Overridable Property BankId() As Nullable(Of Int32)
			Get
				Return _BankId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_BankId = value
			End Set
		End Property
		Public Overridable Property BGAppraisalConfigId() As Nullable(Of Int32)
			Get
				Return _BGAppraisalConfigId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_BGAppraisalConfigId = value
			End Set
		End Property
		Public Overridable Property AnalysisDate() As Nullable(Of DateTime)
			Get
				Return _AnalysisDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_AnalysisDate = value
			End Set
		End Property
		Public Overridable Property DataValue() As String
			Get
				Return _DataValue
			End Get
			Set(ByVal value As String)
				_DataValue = value
			End Set
		End Property
		#End Region
		End Class
End Namespace
