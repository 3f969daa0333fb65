Namespace Model
''' <summary>
''' Holds one signature record as nullable fields behind Overridable properties that store and
''' return values unchanged, with no validation.
''' </summary>
Public Class h_EmployeeSignature
#Region "Variables"

	Dim _EmployeeSignatureId As Integer?
	Dim _EmployeeId As Integer?
	Dim _signatureFile as Byte()
	Dim _CreatedBy As Integer?
	Dim _CreatedOn As DateTime?
	Dim _LastModifiedBy As Integer?
	Dim _LastModifiedOn As DateTime?

#End Region

#Region "Constructors"

	''' <summary>
	''' Leaves every field Nothing, so each Integer? and DateTime? property reports HasValue False
	''' until it is set.
	''' </summary>
	Public Sub New()

	End Sub

	''' <summary>
	''' Copies each argument straight into its matching field and accepts Nothing for any of them.
	''' </summary>
	Public Sub New(employeesignatureid As Integer?, employeeid As Integer?, signaturefile As byte(), createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
		_EmployeeSignatureId = employeesignatureid
		_EmployeeId = employeeid
		' Keeps a reference to the caller's array, not a copy, so later changes to that array show
		' through signatureFile.
		_signatureFile = signaturefile
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon

	End Sub

#End Region

#Region "Properties"

	Public Overridable Property EmployeeSignatureId() As Integer?
		Get
			Return _EmployeeSignatureId
		End Get
		Set(ByVal value As Integer?)
			_EmployeeSignatureId = value
		End Set
	End Property

	Public Overridable Property EmployeeId() As Integer?
		Get
			Return _EmployeeId
		End Get
		Set(ByVal value As Integer?)
			_EmployeeId = value
		End Set
	End Property

	''' <summary>
	''' Gets and sets the same array instance; Nothing means no signature bytes are held.
	''' </summary>
	Public Overridable Property signatureFile() As Byte()
		Get
			Return _signatureFile
		End Get
		Set(ByVal value As Byte())
			_signatureFile = value
		End Set
	End Property

	Public Overridable Property CreatedBy() As Integer?
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Integer?)
			_CreatedBy = value
		End Set
	End Property

	Public Overridable Property CreatedOn() As DateTime?
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As DateTime?)
			_CreatedOn = value
		End Set
	End Property

	Public Overridable Property LastModifiedBy() As Integer?
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Integer?)
			_LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Nothing in this class sets LastModifiedOn or LastModifiedBy automatically, so callers must
	''' update both together.
	''' </summary>
	Public Overridable Property LastModifiedOn() As DateTime?
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As DateTime?)
			_LastModifiedOn = value
		End Set
	End Property

#End Region

End Class
End Namespace
