Namespace Model

	''' <summary>
	''' Holds one x_IbtAccount row as nullable fields. x_IbtAccountDalc writes Nothing as NULL on
	''' insert and leaves the column unchanged on update.
	''' </summary>
	Public Class x_IbtAccount
        Inherits AdEntity
		#Region "Member Variables"
        ''' <summary>
        ''' The key is nullable so a new object can exist before Insert gets its identity from the
        ''' database.
        ''' </summary>
        Private _IbtAccountId As Integer?
        Private _OrgElementId As Integer?
        Private _IbtAccount As Integer?
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?
		#End Region

		#Region "Constructors"
		Public Sub New()
		End Sub

        ''' <summary>
        ''' Assigns all seven values exactly as given, with no checks. The parameterless constructor
        ''' leaves every field as Nothing.
        ''' </summary>
        Public Sub New(ByVal ibtaccountid As Integer?, ByVal orgelementid As Integer?, ByVal ibtaccount As Integer?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
            _IbtAccountId = ibtaccountid
            _OrgElementId = orgelementid
            _IbtAccount = ibtaccount
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		#End Region

		#Region "Public Properties"
        ''' <summary>
        ''' ToListOfObjects finds these properties by reflection, so each property name must match a
        ''' column name in the table it reads.
        ''' </summary>
        Public Overridable Property IbtAccountId() As Integer?
            Get
                Return _IbtAccountId
            End Get
            Set(ByVal value As Integer?)
                _IbtAccountId = value
            End Set
        End Property

        Public Overridable Property OrgElementId() As Integer?
            Get
                Return _OrgElementId
            End Get
            Set(ByVal value As Integer?)
                _OrgElementId = value
            End Set
        End Property

        Public Overridable Property IbtAccount() As Integer?
            Get
                Return _IbtAccount
            End Get
            Set(ByVal value As Integer?)
                _IbtAccount = value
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

		''' <summary>
		''' Update writes NULL when this holds DateTime.MinValue, and Insert writes NULL for both
		''' Nothing and DateTime.MinValue.
		''' </summary>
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

		#End Region

	End Class
End Namespace
