Imports System

Namespace Model
''' <summary>
''' Plain data holder for a locker type, its rent and its audit columns. Every value except the name
''' is Nullable, so "no value" can be told apart from zero or from a real date.
''' </summary>
Public Class k_LockerType
	''' <summary>
	''' Copies each argument straight into its field without checks; Nothing is accepted for any of
	''' them.
	''' </summary>
	Public Sub New(ByVal lockertypeid As Nullable(Of Integer) _
				, ByVal lockertypename As String _
				, ByVal createdby As Nullable(Of Integer) _
				, ByVal createdon As Nullable(Of DateTime) _
				, ByVal lastmodifyby As Nullable(Of Integer) _
				, ByVal lastmodifiedon As Nullable(Of DateTime) _
				, ByVal lockerrent As Nullable(Of Decimal))
		_LockerTypeId = lockertypeid
		_LockerTypeName = lockertypename
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifyBy = lastmodifyby
		_LastModifiedOn = lastmodifiedon
		_LockerRent = lockerrent
	End Sub 
	
	''' <summary>
	''' Leaves every field without a value, so an instance can be created empty and filled through
	''' its properties.
	''' </summary>
	Public Sub New()
	End Sub
	
	Private _LockerTypeId As Nullable(Of Integer)
	Private _LockerTypeName As String
	Private _CreatedBy As Nullable(Of Integer)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifyBy As Nullable(Of Integer)
	Private _LastModifiedOn As Nullable(Of DateTime)
	Private _LockerRent As Nullable(Of Decimal)

	''' <summary>
	''' Each property is Overridable and simply reads or writes its matching private field.
	''' </summary>
	Public Overridable Property LockerTypeId() As Nullable(Of Integer) 
		Get
			Return _LockerTypeId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LockerTypeId = Value
		End Set
	End Property

	Public Overridable Property LockerTypeName() As String 
		Get
			Return _LockerTypeName
		End Get
		Set(ByVal value As String) 
			_LockerTypeName = Value
		End Set
	End Property

	Public Overridable Property CreatedBy() As Nullable(Of Integer) 
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_CreatedBy = Value
		End Set
	End Property

	Public Overridable Property CreatedOn() As Nullable(Of DateTime) 
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_CreatedOn = Value
		End Set
	End Property

	Public Overridable Property LastModifyBy() As Nullable(Of Integer) 
		Get
			Return _LastModifyBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LastModifyBy = Value
		End Set
	End Property

	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime) 
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_LastModifiedOn = Value
		End Set
	End Property

	''' <summary>
	''' LockerRent is a Decimal, so money amounts stay exact instead of being rounded by binary
	''' floating point.
	''' </summary>
	Public Overridable Property LockerRent() As Nullable(Of Decimal) 
		Get
			Return _LockerRent
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			_LockerRent = Value
		End Set
	End Property

End Class
End Namespace
