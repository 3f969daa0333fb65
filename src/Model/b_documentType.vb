Imports System

Namespace Model
	Public class b_documentType
        Inherits AdEntity

#Region "Variables"

		Private _documentTypeId As Integer?
		Private _Code As String
		Private _Name As String
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?
		Private _IsAddressProof As Boolean?
		Private _TypeId As Integer?

#End Region

#Region "Constructors"
		Public Sub New()
			MyBase.New()

		End Sub

		Public Sub New(ByVal documenttypeid As Integer?, ByVal code As String, ByVal name As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?, ByVal isaddressproof As Boolean?, ByVal typeid As Integer?)
			Me._documentTypeId = documenttypeid
			Me._Code = code
			Me._Name = name
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._IsAddressProof = isaddressproof
			Me._TypeId = typeid

		End Sub

#End Region

#Region "Properties"
		''' <summary>
		''' Property for Model object corresponding to the column documentTypeId on table b_documentType.
		''' </summary>
		Overridable Public Property documentTypeId() As Integer?
			Get
				Return Me._documentTypeId
			End Get
			Set (ByVal value As Integer?)
				Me._documentTypeId = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column Code on table b_documentType.
		''' </summary>
		Overridable Public Property Code() As String
			Get
				Return Me._Code
			End Get
			Set (ByVal value As String)
				Me._Code = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column Name on table b_documentType.
		''' </summary>
		Overridable Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set (ByVal value As String)
				Me._Name = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column CreatedBy on table b_documentType.
		''' </summary>
		Overridable Public Property CreatedBy() As Integer?
			Get
				Return Me._CreatedBy
			End Get
			Set (ByVal value As Integer?)
				Me._CreatedBy = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column CreatedOn on table b_documentType.
		''' </summary>
		Overridable Public Property CreatedOn() As DateTime?
			Get
				Return Me._CreatedOn
			End Get
			Set (ByVal value As DateTime?)
				Me._CreatedOn = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column LastModifiedBy on table b_documentType.
		''' </summary>
		Overridable Public Property LastModifiedBy() As Integer?
			Get
				Return Me._LastModifiedBy
			End Get
			Set (ByVal value As Integer?)
				Me._LastModifiedBy = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column LastModifiedOn on table b_documentType.
		''' </summary>
		Overridable Public Property LastModifiedOn() As DateTime?
			Get
				Return Me._LastModifiedOn
			End Get
			Set (ByVal value As DateTime?)
				Me._LastModifiedOn = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column IsAddressProof on table b_documentType.
		''' </summary>
		Overridable Public Property IsAddressProof() As Boolean?
			Get
				Return Me._IsAddressProof
			End Get
			Set (ByVal value As Boolean?)
				Me._IsAddressProof = value
            End Set
		End Property

		''' <summary>
		''' Property for Model object corresponding to the column TypeId on table b_documentType.
		''' </summary>
		Overridable Public Property TypeId() As Integer?
			Get
				Return Me._TypeId
			End Get
			Set (ByVal value As Integer?)
				Me._TypeId = value
            End Set
		End Property

#End Region

	End Class 'End of b_documentType

End Namespace
