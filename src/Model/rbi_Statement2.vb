Imports System

Namespace Model


''' <summary>
''' Holds one record of eight values with no logic of its own: every property reads or writes its
''' backing field directly, so nothing is validated, defaulted or converted on the way in or out.
''' </summary>
Public Class rbi_Statement2
Inherits AdEntity
#Region "Variables and Properties"

	''' <summary>
	''' Each numeric field is a Nullable(Of Integer), so Nothing stays distinct from zero; the
	''' parameterless constructor leaves all six numeric values and both strings as Nothing.
	''' </summary>
	Private _StatementId As System.Nullable(Of Integer)
	Private _BlockNo As System.Nullable(Of Integer)
	Private _Caption As String
	Private _ParentStatementId As System.Nullable(Of Integer)
	Private _SequenceNo As System.Nullable(Of Integer)
	''' <summary>
	''' IsBold and IsFormula are integers rather than Booleans, so any integer or Nothing can be
	''' stored, and the class never checks their range.
	''' </summary>
	Private _IsBold As System.Nullable(Of Integer)
	Private _IsFormula As System.Nullable(Of Integer)
	Private _ParamValue As String

#End Region

#Region "Constructors"

	Public Sub New()
	End Sub

	''' <summary>
	''' Assigns each argument to its field in parameter order; since six parameters share the
	''' Integer? type, swapping two at a call site compiles without error and stores values in the
	''' wrong fields.
	''' </summary>
	Public Sub New(ByVal statementid As System.Nullable(Of Integer), ByVal blockno As System.Nullable(Of Integer), ByVal caption As String, ByVal parentstatementid As System.Nullable(Of Integer), ByVal sequenceno As System.Nullable(Of Integer), ByVal isbold As System.Nullable(Of Integer), ByVal isformula As System.Nullable(Of Integer), ByVal paramvalue As String)

		Me._StatementId = statementid
		Me._BlockNo = blockno
		Me._Caption = caption
		Me._ParentStatementId = parentstatementid
		Me._SequenceNo = sequenceno
		Me._IsBold = isbold
		Me._IsFormula = isformula
		Me._ParamValue = paramvalue

	End Sub

#End Region

	''' <summary>
	''' The properties are Overridable, so a derived type can replace any getter or setter, but the
	''' constructor writes the fields directly and so bypasses any overridden setter.
	''' </summary>
	Public Overridable Property StatementId() As System.Nullable(Of Integer)
		Get
			Return _StatementId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_StatementId = Value
		End Set
	End Property		

	Public Overridable Property BlockNo() As System.Nullable(Of Integer)
		Get
			Return _BlockNo
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_BlockNo = Value
		End Set
	End Property		

	Public Overridable Property Caption() As String
		Get
			Return _Caption
		End Get
		Set(ByVal Value As String)
			_Caption = Value
		End Set
	End Property		

	Public Overridable Property ParentStatementId() As System.Nullable(Of Integer)
		Get
			Return _ParentStatementId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_ParentStatementId = Value
		End Set
	End Property		

	Public Overridable Property SequenceNo() As System.Nullable(Of Integer)
		Get
			Return _SequenceNo
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_SequenceNo = Value
		End Set
	End Property		

	Public Overridable Property IsBold() As System.Nullable(Of Integer)
		Get
			Return _IsBold
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_IsBold = Value
		End Set
	End Property		

	Public Overridable Property IsFormula() As System.Nullable(Of Integer)
		Get
			Return _IsFormula
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			_IsFormula = Value
		End Set
	End Property		

	Public Overridable Property ParamValue() As String
		Get
			Return _ParamValue
		End Get
		Set(ByVal Value As String)
			_ParamValue = Value
		End Set
	End Property		


End Class
End Namespace
