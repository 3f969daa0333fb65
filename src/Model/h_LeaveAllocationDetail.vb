Namespace Model
	''' <summary>
	''' Holds nine nullable values, one per property, and inherits from AdEntity; its own code only
	''' stores and returns them.
	''' </summary>
	Public Class h_LeaveAllocationDetail
        Inherits AdEntity
		#Region "Private Members"
		''' <summary>
		''' Every field is Nullable, so Nothing (HasValue False) is a normal state meaning no value
		''' was supplied. Readers must check HasValue before using .Value, or an
		''' InvalidOperationException is thrown.
		''' </summary>
		Private _LeaveAllocationDetailId As Nullable(Of Integer)
		Private _LeaveAllocationId As Nullable(Of Integer)
		Private _LeaveTypeId As Nullable(Of Integer)
		Private _TotalLeaves As Nullable(Of Integer)
		Private _IsConsider As Nullable(Of Boolean)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)
		#End Region ' End Of Private Members

		#Region "Constructors"
		''' <summary>
		''' Leaves all nine fields as Nothing, so callers must set the properties afterwards before
		''' any of them holds a value.
		''' </summary>
		Public Sub New()
		End Sub ' New
		
		''' <summary>
		''' Copies each argument straight into its field with no validation. For example, passing
		''' Nothing for totalleaves leaves TotalLeaves without a value, and negative or repeated ids
		''' are kept as given. The arguments are positional and seven share the type Nullable(Of
		''' Integer), so swapping two of them still compiles.
		''' </summary>
		Public Sub New(ByVal leaveallocationdetailid As Nullable(Of Integer), ByVal leaveallocationid As Nullable(Of Integer), ByVal leavetypeid As Nullable(Of Integer), ByVal totalleaves As Nullable(Of Integer), ByVal isconsider As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			_LeaveAllocationDetailId = leaveallocationdetailid
			_LeaveAllocationId = leaveallocationid
			_LeaveTypeId = leavetypeid
			_TotalLeaves = totalleaves
			_IsConsider = isconsider
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub ' New
		
		#End Region  ' End of Constructors

		#Region "Public Properties"

		''' <summary>
		''' Each property is Overridable and only reads or writes its backing field. A derived class
		''' can add checks by overriding it, but the constructor writes the fields directly and
		''' skips any override.
		''' </summary>
		Public Overridable Property LeaveAllocationDetailId() As Nullable(Of Integer)
			Get
				Return _LeaveAllocationDetailId
			End Get
			Set(value As Nullable(Of Integer))
				_LeaveAllocationDetailId = value
			End Set
		End Property

		Public Overridable Property LeaveAllocationId() As Nullable(Of Integer)
			Get
				Return _LeaveAllocationId
			End Get
			Set(value As Nullable(Of Integer))
				_LeaveAllocationId = value
			End Set
		End Property

		Public Overridable Property LeaveTypeId() As Nullable(Of Integer)
			Get
				Return _LeaveTypeId
			End Get
			Set(value As Nullable(Of Integer))
				_LeaveTypeId = value
			End Set
		End Property

		Public Overridable Property TotalLeaves() As Nullable(Of Integer)
			Get
				Return _TotalLeaves
			End Get
			Set(value As Nullable(Of Integer))
				_TotalLeaves = value
			End Set
		End Property

		''' <summary>
		''' In a VB If test a Nothing value here behaves as False, so an unset IsConsider cannot be
		''' told apart from False there.
		''' </summary>
		Public Overridable Property IsConsider() As Nullable(Of Boolean)
			Get
				Return _IsConsider
			End Get
			Set(value As Nullable(Of Boolean))
				_IsConsider = value
			End Set
		End Property

		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' Stored exactly as given, with no DateTimeKind conversion and no check against
		''' LastModifiedOn.
		''' </summary>
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

		#End Region ' End Of properties
	End Class
End Namespace
