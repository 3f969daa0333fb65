' Holds one bank record as a plain data object derived from AdEntity: a code, a name, a company
' type, three address lines and who created or last changed it, and when. Callers either pass all
' eleven values to the full constructor or use the empty one and set properties one by one. Every
' property only reads or writes its private field, with no checks or conversions.
Namespace Model
	Public Class psd_Bank
		Inherits AdEntity

#Region "Variables and Properties"


		''' <summary>
		''' Numbers and dates are nullable, so a value that was never given stays Nothing rather
		''' than becoming 0 or DateTime.MinValue.
		''' </summary>
		Private _BankId As Integer?
		Private _BankCode As String
		Private _BankName As String
		Private _CompanyType As Integer?
		Private _Address1 As String
		Private _Address2 As String
		Private _Address3 As String
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?


		''' <summary>
		''' Leaves every field Nothing, so each value must be set through its property afterwards.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Copies each argument into its field unchanged, with no validation, so Nothing or empty
		''' strings are stored as given.
		''' </summary>
		Public Sub New(ByVal bankid As Integer?, ByVal bankcode As String, ByVal bankname As String, ByVal companytype As Integer?, ByVal address1 As String, ByVal address2 As String, ByVal address3 As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
			_BankId = bankid
			_BankCode = bankcode
			_BankName = bankname
			_CompanyType = companytype
			_Address1 = address1
			_Address2 = address2
			_Address3 = address3
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' Marked Overridable so a derived type can replace the getter or setter.
		''' </summary>
		Public Overridable Property BankId() As Integer?
			Get
				Return _BankId
			End Get
			Set(ByVal value As Integer?)
				_BankId = value
			End Set
		End Property
		Public Overridable Property BankCode() As String
			Get
				Return _BankCode
			End Get
			Set(ByVal value As String)
				_BankCode = value
			End Set
		End Property
		Public Overridable Property BankName() As String
			Get
				Return _BankName
			End Get
			Set(ByVal value As String)
				_BankName = value
			End Set
		End Property
		Public Overridable Property CompanyType() As Integer?
			Get
				Return _CompanyType
			End Get
			Set(ByVal value As Integer?)
				_CompanyType = value
			End Set
		End Property
		Public Overridable Property Address1() As String
			Get
				Return _Address1
			End Get
			Set(ByVal value As String)
				_Address1 = value
			End Set
		End Property
		Public Overridable Property Address2() As String
			Get
				Return _Address2
			End Get
			Set(ByVal value As String)
				_Address2 = value
			End Set
		End Property
		Public Overridable Property Address3() As String
			Get
				Return _Address3
			End Get
			Set(ByVal value As String)
				_Address3 = value
			End Set
		End Property
		''' <summary>
		''' The audit values are filled only when a caller sets them; this class never stamps them
		''' itself.
		''' </summary>
		Public Overridable Property CreatedBy() As Integer?
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Integer?)
				_CreatedBy = value
			End Set
		End Property
		Public Overridable Property CreatedOn() As DateTime?
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As DateTime?)
				_CreatedOn = value
			End Set
		End Property
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Integer?)
				_LastModifiedBy = value
			End Set
		End Property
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
