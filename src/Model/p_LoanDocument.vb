#Region "Namespace"
#Region "System Namespace"
Imports System
#End Region

#Region "Pelravia Application Namespace"
Imports Pelravia.Practices.EnterpriseLibrary
#End Region

#End Region

Namespace Model

	''' <summary>
	''' Holds one loan document record as separate values, each of which can be unset. It derives
	''' from AdEntity.
	''' </summary>
	Public Class p_LoanDocument
		Inherits AdEntity
#Region "Member Variables"
		''' <summary>
		''' Each field except _Remarks is Nullable, so "no value" can be told apart from 0 or a real
		''' date; _Remarks uses Nothing for the same purpose.
		''' </summary>
		Private _LoanDocumentId As Nullable(Of Int32)
		Private _LoanCaseId As Nullable(Of Int32)
		Private _DocumentId As Nullable(Of Int32)
		Private _Remarks As String
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constructors"
		''' <summary>
		''' Leaves every field Nothing.
		''' </summary>
		Public Sub New()
			MyBase.New()
		End Sub
		''' <summary>
		''' Assigns all eight values in the order declared, with no checks. The parameterless
		''' AdEntity constructor still runs implicitly before these assignments.
		''' </summary>
		Public Sub New(ByVal loandocumentid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal documentid As Nullable(Of Int32), ByVal remarks As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
			Me._LoanDocumentId = loandocumentid
			Me._LoanCaseId = loancaseid
			Me._DocumentId = documentid
			Me._Remarks = remarks
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
#End Region

#Region "Public Properties"
		''' <summary>
		''' Each property is Overridable and passes straight through to its backing field, with no
		''' validation or change tracking. Setting Nothing clears the value.
		''' </summary>
		Public Overridable Property LoanDocumentId() As Nullable(Of Int32)
			Get
				Return Me._LoanDocumentId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_LoanDocumentId = Value
			End Set
		End Property

		Public Overridable Property LoanCaseId() As Nullable(Of Int32)
			Get
				Return Me._LoanCaseId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_LoanCaseId = Value
			End Set
		End Property

		Public Overridable Property DocumentId() As Nullable(Of Int32)
			Get
				Return Me._DocumentId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_DocumentId = Value
			End Set
		End Property

		Public Overridable Property Remarks() As String
			Get
				Return Me._Remarks
			End Get
			Set(ByVal Value As String)
				_Remarks = Value
			End Set
		End Property

		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_CreatedBy = Value
			End Set
		End Property

		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property

		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_LastModifiedBy = Value
			End Set
		End Property

		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_LastModifiedOn = Value
			End Set
		End Property


#End Region

	End Class

End Namespace
