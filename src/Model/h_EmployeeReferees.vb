Namespace Model

#Region "h_EmployeeReferees"

''' <summary>
''' Data holder for one employee referee with no behaviour of its own: each property reads and
''' writes its backing field directly, with no validation.
''' </summary>
Public Class h_EmployeeReferees

#Region " Member Variables "

	''' <summary>
	''' Integer and date fields are Nullable so "not set" stays distinct from 0 or
	''' DateTime.MinValue; Name and Designation are plain strings whose unset state is Nothing.
	''' </summary>
	Private _EmployeeRefereeId As System.Nullable(Of Integer)
	Private _EmployeeId As System.Nullable(Of Integer)
	Private _Name As String
	Private _Designation As String
	Private _HomeAddressId As System.Nullable(Of Integer)
	Private _OfficialAddressId As System.Nullable(Of Integer)
	Private _CreatedBy As System.Nullable(Of Integer)
	Private _CreatedOn As System.Nullable(Of DateTime)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region " Constructors "

	''' <summary>
	''' Leaves every field unset: Nullable fields have no value and strings are Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Copies each argument into its field unchanged; the argument order follows the field order,
	''' so callers must pass all ten values in that sequence.
	''' </summary>
	Public Sub New( _
			ByVal employeerefereeid As System.Nullable(Of Integer), _
			ByVal employeeid As System.Nullable(Of Integer), _
			ByVal name As String, _
			ByVal designation As String, _
			ByVal homeaddressid As System.Nullable(Of Integer), _
			ByVal officialaddressid As System.Nullable(Of Integer), _
			ByVal createdby As System.Nullable(Of Integer), _
			ByVal createdon As System.Nullable(Of DateTime), _
			ByVal lastmodifiedby As System.Nullable(Of Integer), _
			ByVal lastmodifiedon As System.Nullable(Of datetime) _
			)

		Me._EmployeeRefereeId = employeerefereeid
		Me._EmployeeId = employeeid
		Me._Name = name
		Me._Designation = designation
		Me._HomeAddressId = homeaddressid
		Me._OfficialAddressId = officialaddressid
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon

	End Sub

#End Region

#Region " Public Properties "

	''' <summary>
	''' The properties are Overridable, so a subclass can replace any getter or setter; the base
	''' versions only pass values through.
	''' </summary>
	Public Overridable Property EmployeeRefereeId() As System.Nullable(Of Integer)
		Get
			Return Me._EmployeeRefereeId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._EmployeeRefereeId = Value
		End Set
	End Property


	Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
		Get
			Return Me._EmployeeId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._EmployeeId = Value
		End Set
	End Property


	Public Overridable Property Name() As String
		Get
			Return Me._Name
		End Get
		Set(ByVal Value As String)
			Me._Name = Value
		End Set
	End Property


	Public Overridable Property Designation() As String
		Get
			Return Me._Designation
		End Get
		Set(ByVal Value As String)
			Me._Designation = Value
		End Set
	End Property


	Public Overridable Property HomeAddressId() As System.Nullable(Of Integer)
		Get
			Return Me._HomeAddressId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._HomeAddressId = Value
		End Set
	End Property


	Public Overridable Property OfficialAddressId() As System.Nullable(Of Integer)
		Get
			Return Me._OfficialAddressId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._OfficialAddressId = Value
		End Set
	End Property


	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._CreatedBy = Value
		End Set
	End Property


	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			Me._CreatedOn = Value
		End Set
	End Property


	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LastModifiedBy = Value
		End Set
	End Property


	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			Me._LastModifiedOn = Value
		End Set
	End Property


#End Region

End Class

#End Region

End Namespace
