Namespace Model
''' <summary>
''' Plain model for an EcsType record. Each property reads and writes its own backing field with no
''' checks, and the nullable types let any value be absent.
''' </summary>
Public Class b_EcsType

	Private _EcsTypeId As Integer?
	Private _Description As String
	Private _CreatedBy As Integer?
	Private _CreatedOn As DateTime?
	Private _LastModifiedBy As Integer?
	Private _LastModifiedOn As DateTime?


	''' <summary>
	''' Leaves every field at Nothing, so all properties start without a value.
	''' </summary>
	Public Sub New()

	End Sub


	''' <summary>
	''' Copies each argument into its field in declaration order. Nothing is accepted for any
	''' argument.
	''' </summary>
	Public Sub New(ByVal ecstypeid As Integer?, ByVal description As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)

		_EcsTypeId = ecstypeid
		_Description = description
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon

	End Sub


	''' <summary>
	''' Every property is Overridable, so a derived class can replace any getter or setter, for
	''' example to add validation.
	''' </summary>
	Public Overridable Property EcsTypeId() As Integer?
		Get
			Return _EcsTypeId
		End Get
		Set(ByVal value As Integer?)
			_EcsTypeId = value
		End Set
	End Property

	Public Overridable Property Description() As String
		Get
			Return _Description
		End Get
		Set(ByVal value As String)
			_Description = value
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

	Public Overridable Property LastModifiedOn() As DateTime?
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As DateTime?)
			_LastModifiedOn = value
		End Set
	End Property

End Class
End Namespace
