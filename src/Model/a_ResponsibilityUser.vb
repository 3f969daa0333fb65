Imports System
Namespace Model
	''' <summary>
	''' Object representation of 'a_ResponsibilityUser' table.
	''' </summary>
	Public Class a_ResponsibilityUser


#Region "Member Variables"

		''' <summary>
		''' With the parameterless constructor, every field stays Nothing until it is set.
		''' </summary>
		Private _ResponsibilityUserId As Integer?
		Private _ResponsibilityId As Integer?
		''' <summary>
		''' UserId is Decimal?, unlike the Integer? ids, so it may hold fractions or values beyond
		''' the Integer range. Compare it to CreatedBy or LastModifiedBy only after converting.
		''' </summary>
		Private _UserId As Decimal?
		''' <summary>
		''' Nothing here checks that FromDate is before ToDate. Either may be Nothing, so code
		''' reading the range must handle an open start or end.
		''' </summary>
		Private _FromDate As DateTime?
		Private _ToDate As DateTime?
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?

#End Region

#Region "Constructors"
		''' <summary>
		'''  Initializes a new instance of the a_ResponsibilityUser class.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		'''  Initializes a new instance of the a_ResponsibilityUser class.
		''' </summary>
		Public Sub New(ByVal responsibilityuserid As Integer?, ByVal responsibilityid As Integer?, ByVal userid As Decimal?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
			' Fields are written directly, so a subclass that overrides a property setter does not
			' see these constructor values. Arguments bind by position, and neighbours of the same
			' type, such as fromdate and todate, swap silently if passed out of order.
			_ResponsibilityUserId = responsibilityuserid
			_ResponsibilityId = responsibilityid
			_UserId = userid
			_FromDate = fromdate
			_ToDate = todate
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

#End Region

#Region "Public Properties"

		''' <summary>
		''' Gets or sets the ResponsibilityUserId.
		''' </summary>
		Public Overridable Property ResponsibilityUserId() As Integer?
			Get
				Return _ResponsibilityUserId
			End Get
			Set(ByVal value As Integer?)
				_ResponsibilityUserId = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the ResponsibilityId.
		''' </summary>
		Public Overridable Property ResponsibilityId() As Integer?
			Get
				Return _ResponsibilityId
			End Get
			Set(ByVal value As Integer?)
				_ResponsibilityId = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the UserId.
		''' </summary>
		Public Overridable Property UserId() As Decimal?
			Get
				Return _UserId
			End Get
			Set(ByVal value As Decimal?)
				_UserId = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the FromDate.
		''' </summary>
		Public Overridable Property FromDate() As DateTime?
			Get
				Return _FromDate
			End Get
			Set(ByVal value As DateTime?)
				_FromDate = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the ToDate.
		''' </summary>
		Public Overridable Property ToDate() As DateTime?
			Get
				Return _ToDate
			End Get
			Set(ByVal value As DateTime?)
				_ToDate = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the CreatedBy.
		''' </summary>
		Public Overridable Property CreatedBy() As Integer?
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Integer?)
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the CreatedOn.
		''' </summary>
		Public Overridable Property CreatedOn() As DateTime?
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As DateTime?)
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the LastModifiedBy.
		''' </summary>
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Integer?)
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the LastModifiedOn.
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
