Namespace Model
	''' <summary>
	''' Holds one row of settings. Every property is nullable, so the data access code can tell a
	''' value that was never set from one that was, and Update writes only the set ones.
	''' </summary>
	Public Class x_BookBalATSetting
	
#Region "Constructors"
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Sets all six fields directly. BookBalATSettingId is ignored by Insert, which writes the
		''' generated key back separately.
		''' </summary>
		Public Sub New(bookbalatsettingid As Integer?, codeid As Integer?, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
			_BookBalATSettingId = bookbalatsettingid
			_CodeId = codeid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
#End Region
		
#Region "Public Properties"
		
		''' <summary>
		''' This key is what Update and Delete match on when no criteria are given. It stays Nothing
		''' until it is read back from the database or assigned.
		''' </summary>
		Public Overridable Property BookBalATSettingId() As Integer?
			Get
				Return _BookBalATSettingId
			End Get
			Set
				_BookBalATSettingId = Value
			End Set
		End Property
		Private _BookBalATSettingId As Integer?
		Public Overridable Property CodeId() As Integer?
			Get
				Return _CodeId
			End Get
			Set
				_CodeId = Value
			End Set
		End Property
		Private _CodeId As Integer?
		Public Overridable Property CreatedBy() As Integer?
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property
		Private _CreatedBy As Integer?
		Public Overridable Property CreatedOn() As DateTime?
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property
		Private _CreatedOn As DateTime?
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = Value
			End Set
		End Property
		Private _LastModifiedBy As Integer?
		Public Overridable Property LastModifiedOn() As DateTime?
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property
		Private _LastModifiedOn As DateTime?
#End Region
	
	End Class
End Namespace
