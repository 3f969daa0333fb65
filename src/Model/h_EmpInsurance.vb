' Holds one employee insurance policy record as plain data: company and policy names, policy
' number, duration and unit, premium and insured amounts, remarks, and created and modified audit
' stamps. Values enter through either constructor or the property setters, and leave through the
' getters. No member validates or derives anything, so each stored value is exactly what the
' caller last supplied.
Namespace Model
Public Class h_EmpInsurance
    Inherits AdEntity

#Region " Class Member Declarations "
	''' <summary>
	''' Every value-type field is Nullable, so each one can hold Nothing. It stays Nothing until a
	''' constructor or setter assigns it, and readers must check HasValue before using Value.
	''' </summary>
	Private _EmpInsuranceId as Nullable(Of Int32)  
	Private _EmployeeId as Nullable(Of Int32)  
	Private _InsCompName as String  
	Private _PolicyName as String  
	Private _PolicyNumber as String  
	Private _Duration as Nullable(Of Int32)  
	Private _Unit as Nullable(Of Int32)  
	Private _PremiumAmount as Nullable(Of Decimal)  
	Private _InsuredAmount as Nullable(Of Decimal)  
	Private _Remarks as String  
	Private _CreatedBy as Nullable(Of Int32)  
	Private _CreatedOn as Nullable(Of DateTime)  
	Private _ModifiedBy as Nullable(Of Int32)  
	Private _ModifiedOn as Nullable(Of DateTime)  
#End Region

#Region "Class Constructors"
	''' <summary>
	''' Leaves every field Nothing. Callers then fill in whichever properties they need.
	''' </summary>
	Public Sub New()
	End Sub
	''' <summary>
	''' Copies each argument into its field by position, without checks. Several neighbouring
	''' parameters share a type, such as duration and unit (both Nullable Int32) or premium and
	''' insured amount (both Nullable Decimal). Swapping such a pair still compiles, but the values
	''' land in each other's fields.
	''' </summary>
	Public Sub New ( _
	ByVal empinsuranceid as Nullable(Of Int32), ByVal employeeid as Nullable(Of Int32), ByVal inscompname as String, ByVal policyname as String, ByVal policynumber as String, ByVal duration as Nullable(Of Int32), ByVal unit as Nullable(Of Int32), ByVal premiumamount as Nullable(Of Decimal), ByVal insuredamount as Nullable(Of Decimal), ByVal remarks as String, ByVal createdby as Nullable(Of Int32), ByVal createdon as Nullable(Of DateTime), ByVal modifiedby as Nullable(Of Int32), ByVal modifiedon as Nullable(Of DateTime)	)
		me._EmpInsuranceId = empinsuranceid
		me._EmployeeId = employeeid
		me._InsCompName = inscompname
		me._PolicyName = policyname
		me._PolicyNumber = policynumber
		me._Duration = duration
		me._Unit = unit
		me._PremiumAmount = premiumamount
		me._InsuredAmount = insuredamount
		me._Remarks = remarks
		me._CreatedBy = createdby
		me._CreatedOn = createdon
		me._ModifiedBy = modifiedby
		me._ModifiedOn = modifiedon
	End Sub
#End Region

#Region "Class Property Declarations"
	''' <summary>
	''' Each property is Overridable, so a subclass may replace its get or set. The base accessors
	''' only read or write the backing field.
	''' </summary>
	Public Overridable Property [EmpInsuranceId]() As Nullable(Of Int32)
		Get
			Return Me._EmpInsuranceId
		End Get
		Set (ByVal Value As Nullable(Of Int32))
			Me._EmpInsuranceId = value
		End Set
	End Property

	Public Overridable Property [EmployeeId]() As Nullable(Of Int32)
		Get
			Return Me._EmployeeId
		End Get
		Set (ByVal Value As Nullable(Of Int32))
			Me._EmployeeId = value
		End Set
	End Property

	Public Overridable Property [InsCompName]() As String
		Get
			Return Me._InsCompName
		End Get
		Set (ByVal Value As String)
			Me._InsCompName = value
		End Set
	End Property

	Public Overridable Property [PolicyName]() As String
		Get
			Return Me._PolicyName
		End Get
		Set (ByVal Value As String)
			Me._PolicyName = value
		End Set
	End Property

	Public Overridable Property [PolicyNumber]() As String
		Get
			Return Me._PolicyNumber
		End Get
		Set (ByVal Value As String)
			Me._PolicyNumber = value
		End Set
	End Property

	Public Overridable Property [Duration]() As Nullable(Of Int32)
		Get
			Return Me._Duration
		End Get
		Set (ByVal Value As Nullable(Of Int32))
			Me._Duration = value
		End Set
	End Property

	''' <summary>
	''' Unit is stored separately from Duration and is not applied to it anywhere here. A Duration
	''' of 12 stays 12 whatever Unit holds.
	''' </summary>
	Public Overridable Property [Unit]() As Nullable(Of Int32)
		Get
			Return Me._Unit
		End Get
		Set (ByVal Value As Nullable(Of Int32))
			Me._Unit = value
		End Set
	End Property

	''' <summary>
	''' Premium and insured amounts use Decimal, so values such as 1250.75 keep their exact digits.
	''' Nothing compares the two amounts or rejects negatives.
	''' </summary>
	Public Overridable Property [PremiumAmount]() As Nullable(Of Decimal)
		Get
			Return Me._PremiumAmount
		End Get
		Set (ByVal Value As Nullable(Of Decimal))
			Me._PremiumAmount = value
		End Set
	End Property

	Public Overridable Property [InsuredAmount]() As Nullable(Of Decimal)
		Get
			Return Me._InsuredAmount
		End Get
		Set (ByVal Value As Nullable(Of Decimal))
			Me._InsuredAmount = value
		End Set
	End Property

	Public Overridable Property [Remarks]() As String
		Get
			Return Me._Remarks
		End Get
		Set (ByVal Value As String)
			Me._Remarks = value
		End Set
	End Property

	Public Overridable Property [CreatedBy]() As Nullable(Of Int32)
		Get
			Return Me._CreatedBy
		End Get
		Set (ByVal Value As Nullable(Of Int32))
			Me._CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' The audit stamps are ordinary properties. No code here fills CreatedOn or ModifiedOn
	''' automatically, so they remain Nothing unless set.
	''' </summary>
	Public Overridable Property [CreatedOn]() As Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set (ByVal Value As Nullable(Of DateTime))
			Me._CreatedOn = value
		End Set
	End Property

	Public Overridable Property [ModifiedBy]() As Nullable(Of Int32)
		Get
			Return Me._ModifiedBy
		End Get
		Set (ByVal Value As Nullable(Of Int32))
			Me._ModifiedBy = value
		End Set
	End Property

	Public Overridable Property [ModifiedOn]() As Nullable(Of DateTime)
		Get
			Return Me._ModifiedOn
		End Get
		Set (ByVal Value As Nullable(Of DateTime))
			Me._ModifiedOn = value
		End Set
	End Property


#End Region
End Class
End Namespace
