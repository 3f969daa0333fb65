Namespace Model
''' <summary>
''' Plain record for one statement row. Every field is nullable or a String, so an instance can hold
''' a partly filled row. Nothing in the class validates, orders or links the values.
''' </summary>
Public Class rbi_Statement1
Inherits AdEntity
#Region "rbi_Statement1 Entity"

''' <summary>
''' Stays Nothing until it is set through the property or the full constructor.
''' </summary>
Private _StatementId As Nullable(Of Integer)

Private _BlockNo As Nullable(Of Integer)

Private _Caption As String
Private _ParentStatementId As Nullable(Of Integer)

Private _SequenceNo As Nullable(Of Integer)

''' <summary>
''' Typed as a nullable Integer rather than a Boolean, so any integer or Nothing is stored and
''' returned unchanged. The class gives no meaning to particular values.
''' </summary>
Private _IsBold As Nullable(Of Integer)

Private _IsFormula As Nullable(Of Integer)

Private _ParamValue As String

''' <summary>
''' Leaves every field at Nothing, so callers must fill the properties one by one.
''' </summary>
Public Sub New()
		End Sub

''' <summary>
''' Arguments are positional and are copied straight into fields with no checks. Swapping two of the
''' nullable Integer arguments still compiles and silently stores them in the wrong fields.
''' </summary>
Public Sub New(ByVal statementid As Nullable(Of Integer),ByVal blockno As Nullable(Of Integer),ByVal caption As String,ByVal parentstatementid As Nullable(Of Integer),ByVal sequenceno As Nullable(Of Integer),ByVal isbold As Nullable(Of Integer),ByVal isformula As Nullable(Of Integer),ByVal paramvalue As String)
			Me._StatementId=statementid
			Me._BlockNo=blockno
			Me._Caption=caption
			Me._ParentStatementId=parentstatementid
			Me._SequenceNo=sequenceno
			Me._IsBold=isbold
			Me._IsFormula=isformula
			Me._ParamValue=paramvalue
		End Sub

#Region "rbi_Statement1 Public Properties"
''' <summary>
''' Overridable, so a derived type can intercept reads and writes. Here the getter and setter only
''' pass the field through.
''' </summary>
Public Overridable Property StatementId() As Nullable(Of Integer)
Get
			Return Me._StatementId
		End Get
		Set(ByVal Value As Nullable(Of Integer))
		Me._StatementId = Value
		End Set
End Property

Public Overridable Property BlockNo() As Nullable(Of Integer)
Get
			Return Me._BlockNo
		End Get
		Set(ByVal Value As Nullable(Of Integer))
		Me._BlockNo = Value
		End Set
End Property

Public Overridable Property Caption() As String
Get
			Return Me._Caption
		End Get
		Set(ByVal Value As String)
		Me._Caption = Value
		End Set
End Property

''' <summary>
''' Stored as given. Nothing checks it against any StatementId, so it may even equal this row's own
''' id.
''' </summary>
Public Overridable Property ParentStatementId() As Nullable(Of Integer)
Get
			Return Me._ParentStatementId
		End Get
		Set(ByVal Value As Nullable(Of Integer))
		Me._ParentStatementId = Value
		End Set
End Property

Public Overridable Property SequenceNo() As Nullable(Of Integer)
Get
			Return Me._SequenceNo
		End Get
		Set(ByVal Value As Nullable(Of Integer))
		Me._SequenceNo = Value
		End Set
End Property

Public Overridable Property IsBold() As Nullable(Of Integer)
Get
			Return Me._IsBold
		End Get
		Set(ByVal Value As Nullable(Of Integer))
		Me._IsBold = Value
		End Set
End Property

Public Overridable Property IsFormula() As Nullable(Of Integer)
Get
			Return Me._IsFormula
		End Get
		Set(ByVal Value As Nullable(Of Integer))
		Me._IsFormula = Value
		End Set
End Property

Public Overridable Property ParamValue() As String
Get
			Return Me._ParamValue
		End Get
		Set(ByVal Value As String)
		Me._ParamValue = Value
		End Set
End Property
#End Region
#End Region
End Class
End Namespace
