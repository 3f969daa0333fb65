' Holds one leave type record as a set of nullable values plus audit fields, built on AdEntity.
' Data enters through either constructor or the property setters, and the getters hand the stored
' values back unchanged. Nothing here checks or computes anything, so any limits on these values
' must be enforced by the callers.
Imports System
Namespace Model
	Public Class h_LeaveType
		Inherits AdEntity	
		''' <summary>
		''' Leaves every backing field at Nothing, so each Nullable property reports HasValue False
		''' and the string properties return Nothing until they are assigned.
		''' </summary>
		Public Sub New()
		End Sub
	
		''' <summary>
		''' Copies the arguments into their fields in order without any checks. Positional callers
		''' must keep this order, because swapping two Integer? arguments, such as yearlyallowed and
		''' maxdays, still compiles and silently stores the values in the wrong fields.
		''' </summary>
		Public Sub New(ByVal leavetypeid As System.Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal leaveperiod As System.Nullable(Of Integer), ByVal yearlyallowed As System.Nullable(Of Integer), ByVal maxdays As System.Nullable(Of Integer), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal iscarryforward As System.Nullable(Of Boolean))
			Me._LeaveTypeId = leavetypeid
			Me._Code = code
			Me._Name = name
			Me._LeavePeriod = leaveperiod
			Me._YearlyAllowed = yearlyallowed
			Me._Maxdays = maxdays
			Me._Remarks = remarks
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._IsCarryForward = iscarryforward
		End Sub
		
		''' <summary>
		''' Each property is a plain pass-through to its private field, and the setters accept any
		''' value, including Nothing.
		''' </summary>
		Private _LeaveTypeId As System.Nullable(Of Integer)
		Public Overridable Property LeaveTypeId() As System.Nullable(Of Integer)
			Get
				Return Me._LeaveTypeId
			End Get
			Set 
				Me._LeaveTypeId = Value
			End Set
		End Property
		
		Private _Code As String
		Public Overridable Property Code() As String
			Get
				Return Me._Code
			End Get
			Set 
				Me._Code = Value
			End Set
		End Property
		
		Private _Name As String
		Public Overridable Property Name() As String
			Get
				Return Me._Name
			End Get
			Set 
				Me._Name = Value
			End Set
		End Property
		
		Private _LeavePeriod As System.Nullable(Of Integer)
		Public Overridable Property LeavePeriod() As System.Nullable(Of Integer)
			Get
				Return Me._LeavePeriod
			End Get
			Set 
				Me._LeavePeriod = Value
			End Set
		End Property
		
		Private _YearlyAllowed As System.Nullable(Of Integer)
		Public Overridable Property YearlyAllowed() As System.Nullable(Of Integer)
			Get
				Return Me._YearlyAllowed
			End Get
			Set 
				Me._YearlyAllowed = Value
			End Set
		End Property
		
		''' <summary>
		''' No relation to YearlyAllowed is enforced. For example, YearlyAllowed 10 with Maxdays 20,
		''' or the reverse, is stored as given.
		''' </summary>
		Private _Maxdays As System.Nullable(Of Integer)
		Public Overridable Property Maxdays() As System.Nullable(Of Integer)
			Get
				Return Me._Maxdays
			End Get
			Set 
				Me._Maxdays = Value
			End Set
		End Property
		
		Private _Remarks As String
		Public Overridable Property Remarks() As String
			Get
				Return Me._Remarks
			End Get
			Set 
				Me._Remarks = Value
			End Set
		End Property
		
		Private _CreatedBy As System.Nullable(Of Integer)
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set 
				Me._CreatedBy = Value
			End Set
		End Property
		
		''' <summary>
		''' The audit fields are not stamped here, so CreatedOn and LastModifiedOn stay Nothing
		''' unless a caller sets them.
		''' </summary>
		Private _CreatedOn As System.Nullable(Of DateTime)
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set 
				Me._CreatedOn = Value
			End Set
		End Property
		
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set 
				Me._LastModifiedBy = Value
			End Set
		End Property
		
		Private _LastModifiedOn As System.Nullable(Of DateTime)
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set 
				Me._LastModifiedOn = Value
			End Set
		End Property
		
		''' <summary>
		''' Has three states: True, False or Nothing. A Visual Basic If on this value treats Nothing
		''' like False, so code that must tell "unset" apart from False has to test HasValue first.
		''' </summary>
		Private _IsCarryForward As System.Nullable(Of Boolean)
		Public Overridable Property IsCarryForward() As System.Nullable(Of Boolean)
			Get
				Return Me._IsCarryForward
			End Get
			Set 
				Me._IsCarryForward = Value
			End Set
		End Property
	
	End Class
End Namespace
