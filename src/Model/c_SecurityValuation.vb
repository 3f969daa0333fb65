' Holds one security valuation record as a plain data object. Ten nullable backing fields are each
' exposed through an overridable property. Each property carries an AdDbColumnInfo attribute that
' records the column name, the DbType, the System.Data.SqlTypes counterpart and the SQL type name.
' No member computes or validates anything, so values pass unchanged from the constructor or
' setters to the getters. The class derives from AdEntity, and all of its column mapping lives in
' the attributes rather than in code.
Imports Microsoft.VisualBasic
Imports System.Data.SqlTypes

Imports Pelravia.AdDataAccessComponent
Imports Pelravia.Bank.Model

Namespace Model
	#Region "c_SecurityValuation Entity"
	Public Class c_SecurityValuation
	Inherits AdEntity
		''' <summary>
		''' Every value field is Nullable, so a column that was never set reads back as Nothing with
		''' HasValue False, not as zero or DateTime.MinValue. Code that compares or sums these
		''' values must check HasValue first.
		''' </summary>
		Private _SecurityValuationId As System.Nullable(Of Int32)
		Private _RefId As System.Nullable(Of Int32)
		Private _SecurityTypeId As System.Nullable(Of Int32)
		''' <summary>
		''' Name is a reference String and, like the nullable fields, starts out as Nothing.
		''' </summary>
		Private _Name As String
		Private _ValuationDate As System.Nullable(Of DateTime)
		Private _Value As System.Nullable(Of Decimal)
		Private _CreatedBy As System.Nullable(Of Int32)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Int32)
		Private _LastModifiedOn As System.Nullable(Of DateTime)

#Region "Default Constructor"
		''' <summary>
		''' Leaves every field Nothing, so a caller using this constructor fills the record through
		''' the property setters afterwards.
		''' </summary>
		Public Sub New()
		End Sub
#End Region

#Region "Constructor"
		''' <summary>
		''' Copies the ten arguments straight into the fields in declaration order with no checks.
		''' Several neighbouring parameters share a type. For example, passing refid and
		''' securitytypeid in swapped order still compiles and silently stores each value in the
		''' other's field, so named arguments are the surer way to call this.
		''' </summary>
		Public Sub New(securityvaluationid As System.Nullable(Of Int32), refid As System.Nullable(Of Int32), securitytypeid As System.Nullable(Of Int32), name As String, valuationdate As System.Nullable(Of DateTime), value As System.Nullable(Of Decimal), createdby As System.Nullable(Of Int32), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Int32), lastmodifiedon As System.Nullable(Of DateTime))
			_SecurityValuationId = securityvaluationid
			_RefId = refid
			_SecurityTypeId = securitytypeid
			_Name = name
			_ValuationDate = valuationdate
			_Value = value
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon

		End Sub
#End Region


#Region "Public Properties"
		''' <summary>
		''' This attribute differs from every other one in the class: it passes True at the ninth,
		''' tenth, thirteenth and sixteenth arguments where the rest pass False. When adding a
		''' column, copy an ordinary property as the template, not this one.
		''' </summary>
		<AdDbColumnInfo(DbType.Int32, Nothing, "SecurityValuationId", 0, 4, false, false, false, _
			true, true, Nothing, GetType(Int32), True, False, Nothing, True, _
			False, Nothing, Nothing, 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property SecurityValuationId() As System.Nullable(Of Int32)
			Get
				Return _SecurityValuationId
			End Get
			Set(value As System.Nullable(Of Int32))
				_SecurityValuationId = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.Int32, Nothing, "RefId", 0, 4, false, false, false, _
			false, false, Nothing, GetType(Int32), False, False, Nothing, False, _
			False, Nothing, Nothing, 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property RefId() As System.Nullable(Of Int32)
			Get
				Return _RefId
			End Get
			Set(value As System.Nullable(Of Int32))
				_RefId = value
			End Set
		End Property
		''' <summary>
		''' Only this property fills the seventeenth to nineteenth attribute arguments, with True,
		''' the column name SecurityTypeId and the name c_SecurityType. All the other properties
		''' pass False and Nothing in those slots.
		''' </summary>
		<AdDbColumnInfo(DbType.Int32, Nothing, "SecurityTypeId", 0, 4, false, false, false, _
			false, false, Nothing, GetType(Int32), False, False, Nothing, False, _
			True, "SecurityTypeId", "c_SecurityType", 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property SecurityTypeId() As System.Nullable(Of Int32)
			Get
				Return _SecurityTypeId
			End Get
			Set(value As System.Nullable(Of Int32))
				_SecurityTypeId = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.String, Nothing, "Name", 0, 100, false, false, false, _
			false, false, Nothing, GetType(String), False, False, Nothing, False, _
			False, Nothing, Nothing, 255, 255, GetType(SqlString), "varchar")> _
		Public Overridable Property Name() As String
			Get
				Return _Name
			End Get
			Set(value As String)
				_Name = value
			End Set
		End Property
		''' <summary>
		''' ValuationDate is a separate field from CreatedOn and LastModifiedOn, and nothing here
		''' fills or compares any of them.
		''' </summary>
		<AdDbColumnInfo(DbType.DateTime, Nothing, "ValuationDate", 0, 8, false, false, false, _
			false, false, Nothing, GetType(DateTime), False, False, Nothing, False, _
			False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), "datetime")> _
		Public Overridable Property ValuationDate() As System.Nullable(Of DateTime)
			Get
				Return _ValuationDate
			End Get
			Set(value As System.Nullable(Of DateTime))
				_ValuationDate = value
			End Set
		End Property
		''' <summary>
		''' Value is a Decimal on the CLR side but is tagged with SqlMoney and the money SQL type.
		''' The setter stores whatever Decimal it is given, including negatives.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, Nothing, "Value", 0, 8, false, false, false, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 19, 255, GetType(SqlMoney), "money")> _
		Public Overridable Property Value() As System.Nullable(Of Decimal)
			Get
				Return _Value
			End Get
			Set(value As System.Nullable(Of Decimal))
				_Value = value
			End Set
		End Property
		''' <summary>
		''' Starting here, the four audit properties set the seventh attribute argument to True,
		''' which no other property in this class does. The class itself never assigns them; a
		''' caller or the data layer must.
		''' </summary>
		<AdDbColumnInfo(DbType.Int32, Nothing, "CreatedBy", 0, 4, false, false, true, _
			false, false, Nothing, GetType(Int32), False, False, Nothing, False, _
			False, Nothing, Nothing, 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(value As System.Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.DateTime, Nothing, "CreatedOn", 0, 8, false, false, true, _
			false, false, Nothing, GetType(DateTime), False, False, Nothing, False, _
			False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), "datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(value As System.Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.Int32, Nothing, "LastModifiedBy", 0, 4, false, false, true, _
			false, false, Nothing, GetType(Int32), False, False, Nothing, False, _
			False, Nothing, Nothing, 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(value As System.Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.DateTime, Nothing, "LastModifiedOn", 0, 8, false, false, true, _
			false, false, Nothing, GetType(DateTime), False, False, Nothing, False, _
			False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), "datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(value As System.Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

#End Region

	End Class
	#End Region

End Namespace
