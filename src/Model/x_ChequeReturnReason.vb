Imports System
Imports Microsoft.VisualBasic


Namespace Model
''' <summary>
''' Plain data holder for one x_ChequeReturnReason row, with no validation or logic. Nullable
''' Integer and DateTime fields, together with strings left as Nothing, let the data layer tell an
''' unset field from a set one. Update skips unset fields, and Insert sends them as NULL.
''' </summary>
Public Class x_ChequeReturnReason

	#Region " Member Variables "
		''' <summary>
		''' Nullable because a new object has no key until Insert returns the generated id, which
		''' the caller must copy in itself.
		''' </summary>
		Private _ChequeReturnReasonId As Nullable(Of Integer)
		Private _Code As String
		Private _Reason As String
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)
		Private _Param1 As String
    #End Region

	Public Sub New()
	End Sub

	''' <summary>
	''' Assigns all eight fields in column order with no checks, so Nothing arguments leave those
	''' fields unset.
	''' </summary>
	Public Sub New(ByVal chequereturnreasonid As Nullable(Of Integer), ByVal code As String, ByVal reason As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal param1 As String)
		_ChequeReturnReasonId = chequereturnreasonid
		_Code = code
		_Reason = reason
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
		_Param1 = param1
	End Sub

	#Region " Public Properties "
		''' <summary>
		''' Properties are Overridable and match column names exactly, which ToListOfObjects and
		''' ToDataTable rely on for reflection mapping.
		''' </summary>
		Public Overridable Property ChequeReturnReasonId() As Nullable(Of Integer)
			Get
				Return _ChequeReturnReasonId
			End Get
			Set
				_ChequeReturnReasonId = Value
			End Set
		End Property

		Public Overridable Property Code() As String
			Get
				Return _Code
			End Get
			Set
				_Code = Value
			End Set
		End Property

		Public Overridable Property Reason() As String
			Get
				Return _Reason
			End Get
			Set
				_Reason = Value
			End Set
		End Property

		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property

		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property

		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = Value
			End Set
		End Property

		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property

		Public Overridable Property Param1() As String
			Get
				Return _Param1
			End Get
			Set
				_Param1 = Value
			End Set
		End Property


	#End Region

End Class
End Namespace
