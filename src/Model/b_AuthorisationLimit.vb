' Holds one row of the authorisation-limit table as a plain data object. Each column maps to a
' Nullable property backed by a private field, and the class does no validation, conversion or
' persistence itself. An instance is filled either all at once through the value constructor,
' whose parameters follow the property order, or one field at a time through the setters after the
' parameterless constructor. Every property is Overridable, so a derived class can intercept any
' get or set.
Namespace Model

	'''<summary>
	''' Object representation of table - b_AuthorisationLimit
	''' </summary>
	Public Class b_AuthorisationLimit


#Region "Constructors"

		''' <summary>
		''' Construct default instance
		''' </summary>
		Public Sub New()

		End Sub


		''' <summary>
		''' Construct instances with values
		''' </summary>
		Public Sub New(ByVal authorisationlimitid As System.Nullable(Of Integer), ByVal userid As System.Nullable(Of Integer), ByVal accounttypecode As System.Nullable(Of Integer), ByVal limit As System.Nullable(Of Decimal), ByVal validupto As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))

			' Arguments are stored exactly as passed, with no range or null checks, so passing
			' Nothing leaves that property without a value. Argument order matters: five
			' parameters share the Nullable(Of Integer) type and three share Nullable(Of
			' DateTime), so swapping, for example, userid and createdby would still compile.
			_authorisationlimitid = authorisationlimitid
			_userid = userid
			_accounttypecode = accounttypecode
			_limit = limit
			_validupto = validupto
			_createdby = createdby
			_createdon = createdon
			_lastmodifyby = lastmodifyby
			_lastmodifiedon = lastmodifiedon

		End Sub

#End Region


#Region "Properties"

		''' <summary>Db Type: numeric(10,0), Nullable: False
		''' </summary>
		Public Overridable Property AuthorisationLimitId() As System.Nullable(Of Integer)
			Get
				' The column is not nullable, but this property still returns Nothing until a
				' value is assigned, as on an instance built with the parameterless constructor,
				' so callers should check HasValue before reading Value.
				Return _authorisationlimitid
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_authorisationlimitid = value
			End Set
		End Property
		Private _authorisationlimitid As System.Nullable(Of Integer)


		''' <summary>Db Type: numeric(10,0), Nullable: True
		''' </summary>
		Public Overridable Property UserId() As System.Nullable(Of Integer)
			Get
				Return _userid
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_userid = value
			End Set
		End Property
		Private _userid As System.Nullable(Of Integer)


		''' <summary>Db Type: numeric(10,0), Nullable: True
		''' </summary>
		Public Overridable Property AccountTypeCode() As System.Nullable(Of Integer)
			Get
				Return _accounttypecode
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_accounttypecode = value
			End Set
		End Property
		Private _accounttypecode As System.Nullable(Of Integer)


		''' <summary>Db Type: numeric, Nullable: True
		''' </summary>
		Public Overridable Property Limit() As System.Nullable(Of Decimal)
			Get
				Return _limit
			End Get
			Set(ByVal value As System.Nullable(Of Decimal))
				' Any Decimal is kept unchanged, including Nothing, zero or a negative amount.
				_limit = value
			End Set
		End Property
		Private _limit As System.Nullable(Of Decimal)


		''' <summary>Db Type: date, Nullable: True
		''' </summary>
		Public Overridable Property ValidUpto() As System.Nullable(Of DateTime)
			Get
				Return _validupto
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' DateTime carries a time of day although the column is a date, so the object
				' keeps whatever time portion is set here.
				_validupto = value
			End Set
		End Property
		Private _validupto As System.Nullable(Of DateTime)


		''' <summary>Db Type: numeric(9,0), Nullable: True
		''' </summary>
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return _createdby
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_createdby = value
			End Set
		End Property
		Private _createdby As System.Nullable(Of Integer)


		''' <summary>Db Type: date, Nullable: True
		''' </summary>
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _createdon
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_createdon = value
			End Set
		End Property
		Private _createdon As System.Nullable(Of DateTime)


		''' <summary>Db Type: numeric(9,0), Nullable: True
		''' </summary>
		Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
			Get
				Return _lastmodifyby
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_lastmodifyby = value
			End Set
		End Property
		Private _lastmodifyby As System.Nullable(Of Integer)


		''' <summary>Db Type: date, Nullable: True
		''' </summary>
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _lastmodifiedon
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_lastmodifiedon = value
			End Set
		End Property
		''' <summary>
		''' Like the other backing fields, this starts as Nothing and changes only through its
		''' property or the value constructor.
		''' </summary>
		Private _lastmodifiedon As System.Nullable(Of DateTime)


#End Region

	End Class

End Namespace
