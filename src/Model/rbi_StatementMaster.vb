Namespace Model
	''' <summary>
	''' This class represents the properties of RBI_StatementMaster table.
	''' </summary>
Public Class rbi_StatementMaster
	Inherits AdEntity
	#Region "Private fields"
	''' <summary>
	''' Every field is nullable, so each one can hold Nothing as well as a value.
	''' </summary>
	Private _StatementMasterId As Integer?
	Private _Caption As String
	Private _IsActive As Boolean?
	#End Region ' End of Private fields

	#Region "Default Constructor"
	''' <summary>
	''' Default Constructor
	''' </summary>
	Public Sub New()
	End Sub
	#End Region 'End of default constructor
	
	#Region "Required Fields Constructor"
	''' <summary>
	''' Required Fields Constructor
	''' </summary>
	Public Sub New(ByVal statementmasterid As Integer?, ByVal caption As String, ByVal isactive As Boolean?)
		' The constructor assigns the fields directly, so an override of the Overridable
		' properties is not called during construction.
		Me._StatementMasterId = statementmasterid
		Me._Caption = caption
		Me._IsActive = isactive
	End Sub
	#End Region 'End of Required Fields Constructor

	#Region "Public Properties"
	Public Overridable Property StatementMasterId() As Integer?
		Get
			Return _StatementMasterId 
		End Get
		Set(value As Integer?)
			_StatementMasterId = value
		End Set
	End Property
	Public Overridable Property Caption() As String
		Get
			Return _Caption 
		End Get
		Set(value As String)
			_Caption = value
		End Set
	End Property
	Public Overridable Property IsActive() As Boolean?
		Get
			Return _IsActive 
		End Get
		Set(value As Boolean?)
			_IsActive = value
		End Set
	End Property
	#End Region ' End of public properties region.

End Class
' End of class rbi_StatementMaster
End Namespace
