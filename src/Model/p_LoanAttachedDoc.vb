' Holds one loan attachment record: an id, a loan document id, caption and remarks text, an
' integer file type, the file's bytes, an active flag and created/modified audit fields. Each
' value is stored in a private field and exposed through a property with no checks. Data enters
' either through the full constructor or through the parameterless one followed by property sets.
' Nothing in this class validates, copies or persists the values.
Imports Pelravia.Bank.Dalc
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace Model

Public Class p_LoanAttachedDoc 
    Inherits AdEntity
#Region "Member Variables"
    ''' <summary>
    ''' Value fields are Nullable, so Nothing marks a value not yet set, separate from 0 or False.
    ''' </summary>
    Private _LoanAttachedDocId As System.Nullable(Of Integer)
    Private _LoanDocumentId As System.Nullable(Of Integer)
    Private _Caption As String
    Private _Remarks As String
    Private _FileType As System.Nullable(Of Integer)
    ''' <summary>
    ''' Holds the array reference itself, so later changes to the caller's array show through this
    ''' object.
    ''' </summary>
    Private _FileImage as Byte()
    Private _IsActive As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region
#Region "Constructors"
	 ''' <summary>
	 ''' Leaves every field Nothing until properties are assigned.
	 ''' </summary>
	 Public Sub New()
	 End Sub

	 Public Sub New( loanattacheddocid As System.Nullable(Of Integer), loandocumentid As System.Nullable(Of Integer), caption As String, remarks As String, filetype As System.Nullable(Of Integer), fileimage As Byte(), isactive As System.Nullable(Of Boolean), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime)) 
	 ' VB names are case-insensitive, so LoanAttachedDocId and the others on the right resolve to
	 ' the lowercase parameters, not the properties. Each field therefore takes its argument
	 ' directly.
	 _LoanAttachedDocId = LoanAttachedDocId
	 _LoanDocumentId = LoanDocumentId
	 _Caption = Caption
	 _Remarks = Remarks
	 _FileType = FileType
	 _FileImage = FileImage
	 _IsActive = IsActive
	 _CreatedBy = CreatedBy
	 _CreatedOn = CreatedOn
	 _LastModifiedBy = LastModifiedBy
	 _LastModifiedOn = LastModifiedOn
	 End Sub

#End Region
#Region "Properties"

	''' <summary>
	''' Every property is Overridable, but the full constructor writes the backing fields directly.
	''' A derived class's overriding setters are therefore not run during construction.
	''' </summary>
	Public Overridable Property LoanAttachedDocId() As System.Nullable(Of Integer)
		Get
			Return _LoanAttachedDocId
	  	End Get
		Set(value As System.Nullable(Of Integer))
	 		_LoanAttachedDocId = Value
		End Set
	End Property

	Public Overridable Property LoanDocumentId() As System.Nullable(Of Integer)
		Get
			Return _LoanDocumentId
	  	End Get
		Set(value As System.Nullable(Of Integer))
	 		_LoanDocumentId = Value
		End Set
	End Property

	Public Overridable Property Caption() As String
		Get
			Return _Caption
	  	End Get
		Set(value As String)
	 		_Caption = Value
		End Set
	End Property

	Public Overridable Property Remarks() As String
		Get
			Return _Remarks
	  	End Get
		Set(value As String)
	 		_Remarks = Value
		End Set
	End Property

	Public Overridable Property FileType() As System.Nullable(Of Integer)
		Get
			Return _FileType
	  	End Get
		Set(value As System.Nullable(Of Integer))
	 		_FileType = Value
		End Set
	End Property

	''' <summary>
	''' The getter returns the stored array, not a copy, so callers can modify the bytes in place.
	''' </summary>
	Public Overridable Property FileImage() As Byte()
		Get
			Return _FileImage
	  	End Get
		Set(value As Byte())
	 		_FileImage = Value
		End Set
	End Property

	Public Overridable Property IsActive() As System.Nullable(Of Boolean)
		Get
			Return _IsActive
	  	End Get
		Set(value As System.Nullable(Of Boolean))
	 		_IsActive = Value
		End Set
	End Property

	''' <summary>
	''' The four audit properties are never filled automatically here; callers must set them.
	''' </summary>
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
	  	End Get
		Set(value As System.Nullable(Of Integer))
	 		_CreatedBy = Value
		End Set
	End Property

	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
	  	End Get
		Set(value As System.Nullable(Of DateTime))
	 		_CreatedOn = Value
		End Set
	End Property

	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
	  	End Get
		Set(value As System.Nullable(Of Integer))
	 		_LastModifiedBy = Value
		End Set
	End Property

	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
	  	End Get
		Set(value As System.Nullable(Of DateTime))
	 		_LastModifiedOn = Value
		End Set
	End Property

#End Region
End Class
End Namespace
