' Holds one stock statement record for an account as a plain data object. Seventeen nullable
' backing fields are each surfaced through an overridable property. Each property's AdDbColumnInfo
' attribute records the column name, DbType, System.Data.SqlTypes counterpart and SQL type name.
' Three parallel groups, stock, book and other, each carry a value, a margin percentage and a
' drawing power, but no member relates them. Values flow unchanged from the constructor or setters
' to the getters. Unlike c_SecurityValuation, this class declares no base type, and its attributes
' pass an empty string rather than Nothing as the second argument.
Imports Microsoft.VisualBasic
Imports System.Data.SqlTypes

Imports Pelravia.AdDataAccessComponent
Imports Pelravia.Bank.Model

Namespace Model
	#Region "c_StockDetails Entity"
	''' <summary>
	''' There is no Inherits clause, so nothing that c_SecurityValuation gets from AdEntity is
	''' available on this class.
	''' </summary>
	Public Class c_StockDetails

		''' <summary>
		''' All value fields are Nullable, so an unset column reads as Nothing rather than zero. A
		''' drawing power of Nothing and one of 0 are therefore different states that callers must
		''' tell apart through HasValue.
		''' </summary>
		Private _StockDetailsId As System.Nullable(Of Int32)
		Private _AccountId As System.Nullable(Of Int32)
		Private _StockStatementDate As System.Nullable(Of DateTime)
		''' <summary>
		''' Each group keeps its value, margin percentage and drawing power side by side as stored
		''' fields, not derived ones. For example, setting StockValue to 1000 and
		''' StockMarginPercentage to 25 leaves StockDrawingPower at whatever it held before, which
		''' is Nothing on a new object, until the caller sets it too.
		''' </summary>
		Private _StockValue As System.Nullable(Of Decimal)
		Private _StockMarginPercentage As System.Nullable(Of Decimal)
		Private _StockDrawingPower As System.Nullable(Of Decimal)
		Private _BookValue As System.Nullable(Of Decimal)
		Private _BookMarginPercentage As System.Nullable(Of Decimal)
		Private _BookDrawingPower As System.Nullable(Of Decimal)
		Private _OtherValue As System.Nullable(Of Decimal)
		Private _OtherMarginPercentage As System.Nullable(Of Decimal)
		Private _OtherDrawingPower As System.Nullable(Of Decimal)
		''' <summary>
		''' StockExpiryDate is independent of StockStatementDate; nothing here checks that one
		''' follows the other.
		''' </summary>
		Private _StockExpiryDate As System.Nullable(Of DateTime)
		Private _CreatedBy As System.Nullable(Of Int32)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Int32)
		Private _LastModifiedOn As System.Nullable(Of DateTime)

#Region "Default Constructor"
		''' <summary>
		''' Leaves all seventeen fields Nothing; the record is then filled through the property
		''' setters.
		''' </summary>
		Public Sub New()
		End Sub
#End Region

#Region "Constructor"
		''' <summary>
		''' Assigns the seventeen arguments positionally with no checks. Nine consecutive Decimal?
		''' parameters follow stockstatementdate. For instance, transposing stockmarginpercentage
		''' and stockdrawingpower still compiles and stores each value in the other's field, so
		''' named arguments are the surer way to call this.
		''' </summary>
		Public Sub New(stockdetailsid As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), stockstatementdate As System.Nullable(Of DateTime), stockvalue As System.Nullable(Of Decimal), stockmarginpercentage As System.Nullable(Of Decimal), stockdrawingpower As System.Nullable(Of Decimal), bookvalue As System.Nullable(Of Decimal), bookmarginpercentage As System.Nullable(Of Decimal), bookdrawingpower As System.Nullable(Of Decimal), othervalue As System.Nullable(Of Decimal), othermarginpercentage As System.Nullable(Of Decimal), otherdrawingpower As System.Nullable(Of Decimal), stockexpirydate As System.Nullable(Of DateTime), createdby As System.Nullable(Of Int32), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Int32), lastmodifiedon As System.Nullable(Of DateTime))
			_StockDetailsId = stockdetailsid
			_AccountId = accountid
			_StockStatementDate = stockstatementdate
			_StockValue = stockvalue
			_StockMarginPercentage = stockmarginpercentage
			_StockDrawingPower = stockdrawingpower
			_BookValue = bookvalue
			_BookMarginPercentage = bookmarginpercentage
			_BookDrawingPower = bookdrawingpower
			_OtherValue = othervalue
			_OtherMarginPercentage = othermarginpercentage
			_OtherDrawingPower = otherdrawingpower
			_StockExpiryDate = stockexpirydate
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon

		End Sub
#End Region


#Region "Public Properties"
		''' <summary>
		''' Only this attribute passes True at the ninth, tenth, thirteenth and sixteenth arguments;
		''' every other property passes False there. Copy an ordinary property, not this one, when
		''' adding a column.
		''' </summary>
		<AdDbColumnInfo(DbType.Int32, "", "StockDetailsId", 0, 4, false, false, false, _
			true, true, Nothing, GetType(Int32), True, False, Nothing, True, _
			False, Nothing, Nothing, 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property StockDetailsId() As System.Nullable(Of Int32)
			Get
				Return _StockDetailsId
			End Get
			Set(value As System.Nullable(Of Int32))
				_StockDetailsId = value
			End Set
		End Property
		''' <summary>
		''' AccountId is the only property that fills the seventeenth to nineteenth arguments, with
		''' True, the column name AccountId and the name b_Account. The rest pass False and Nothing
		''' there.
		''' </summary>
		<AdDbColumnInfo(DbType.Int32, "", "AccountId", 0, 4, false, false, false, _
			false, false, Nothing, GetType(Int32), False, False, Nothing, False, _
			True, "AccountId", "b_Account", 10, 255, GetType(SqlInt32), "int")> _
		Public Overridable Property AccountId() As System.Nullable(Of Int32)
			Get
				Return _AccountId
			End Get
			Set(value As System.Nullable(Of Int32))
				_AccountId = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.DateTime, "", "StockStatementDate", 0, 8, false, false, false, _
			false, false, Nothing, GetType(DateTime), False, False, Nothing, False, _
			False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), "datetime")> _
		Public Overridable Property StockStatementDate() As System.Nullable(Of DateTime)
			Get
				Return _StockStatementDate
			End Get
			Set(value As System.Nullable(Of DateTime))
				_StockStatementDate = value
			End Set
		End Property
		''' <summary>
		''' StockValue is tagged with SqlMoney and the money type, with 19 and 255 in the fourth-
		''' and third-from-last slots.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "StockValue", 0, 8, false, false, false, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 19, 255, GetType(SqlMoney), "money")> _
		Public Overridable Property StockValue() As System.Nullable(Of Decimal)
			Get
				Return _StockValue
			End Get
			Set(value As System.Nullable(Of Decimal))
				_StockValue = value
			End Set
		End Property
		''' <summary>
		''' StockMarginPercentage is tagged with SqlDecimal and the decimal type instead, with 17 as
		''' the size and 18 and 0 in the slots where the money columns give 19 and 255. The setter
		''' stores any Decimal without range checks.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "StockMarginPercentage", 0, 17, false, false, false, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 18, 0, GetType(SqlDecimal), "decimal")> _
		Public Overridable Property StockMarginPercentage() As System.Nullable(Of Decimal)
			Get
				Return _StockMarginPercentage
			End Get
			Set(value As System.Nullable(Of Decimal))
				_StockMarginPercentage = value
			End Set
		End Property
		''' <summary>
		''' From StockDrawingPower onward, every property except StockExpiryDate sets the seventh
		''' attribute argument to True. The key, AccountId, StockStatementDate, StockValue and
		''' StockMarginPercentage pass False there.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "StockDrawingPower", 0, 8, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 19, 255, GetType(SqlMoney), "money")> _
		Public Overridable Property StockDrawingPower() As System.Nullable(Of Decimal)
			Get
				Return _StockDrawingPower
			End Get
			Set(value As System.Nullable(Of Decimal))
				_StockDrawingPower = value
			End Set
		End Property
		''' <summary>
		''' BookValue is tagged with SqlDecimal and decimal, whereas its counterparts StockValue and
		''' OtherValue use SqlMoney and money. Shared code that handles the three groups alike must
		''' allow for this difference in the mapping.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "BookValue", 0, 17, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 18, 0, GetType(SqlDecimal), "decimal")> _
		Public Overridable Property BookValue() As System.Nullable(Of Decimal)
			Get
				Return _BookValue
			End Get
			Set(value As System.Nullable(Of Decimal))
				_BookValue = value
			End Set
		End Property
		''' <summary>
		''' BookMarginPercentage, like the other two margin properties, uses the decimal mapping
		''' with size 17.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "BookMarginPercentage", 0, 17, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 18, 0, GetType(SqlDecimal), "decimal")> _
		Public Overridable Property BookMarginPercentage() As System.Nullable(Of Decimal)
			Get
				Return _BookMarginPercentage
			End Get
			Set(value As System.Nullable(Of Decimal))
				_BookMarginPercentage = value
			End Set
		End Property
		''' <summary>
		''' BookDrawingPower uses the money mapping, like the other two drawing power properties,
		''' regardless of which mapping its group's value uses.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "BookDrawingPower", 0, 8, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 19, 255, GetType(SqlMoney), "money")> _
		Public Overridable Property BookDrawingPower() As System.Nullable(Of Decimal)
			Get
				Return _BookDrawingPower
			End Get
			Set(value As System.Nullable(Of Decimal))
				_BookDrawingPower = value
			End Set
		End Property
		''' <summary>
		''' OtherValue uses money, matching StockValue rather than BookValue.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "OtherValue", 0, 8, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 19, 255, GetType(SqlMoney), "money")> _
		Public Overridable Property OtherValue() As System.Nullable(Of Decimal)
			Get
				Return _OtherValue
			End Get
			Set(value As System.Nullable(Of Decimal))
				_OtherValue = value
			End Set
		End Property
		<AdDbColumnInfo(DbType.Decimal, "", "OtherMarginPercentage", 0, 17, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 18, 0, GetType(SqlDecimal), "decimal")> _
		Public Overridable Property OtherMarginPercentage() As System.Nullable(Of Decimal)
			Get
				Return _OtherMarginPercentage
			End Get
			Set(value As System.Nullable(Of Decimal))
				_OtherMarginPercentage = value
			End Set
		End Property
		''' <summary>
		''' OtherDrawingPower closes the third group. As with the other two groups, it is never
		''' computed from OtherValue and OtherMarginPercentage.
		''' </summary>
		<AdDbColumnInfo(DbType.Decimal, "", "OtherDrawingPower", 0, 8, false, false, true, _
			false, false, Nothing, GetType(Decimal), False, False, Nothing, False, _
			False, Nothing, Nothing, 19, 255, GetType(SqlMoney), "money")> _
		Public Overridable Property OtherDrawingPower() As System.Nullable(Of Decimal)
			Get
				Return _OtherDrawingPower
			End Get
			Set(value As System.Nullable(Of Decimal))
				_OtherDrawingPower = value
			End Set
		End Property
		''' <summary>
		''' StockExpiryDate passes False at the seventh argument, unlike the drawing power and audit
		''' properties around it.
		''' </summary>
		<AdDbColumnInfo(DbType.DateTime, "", "StockExpiryDate", 0, 8, false, false, false, _
			false, false, Nothing, GetType(DateTime), False, False, Nothing, False, _
			False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), "datetime")> _
		Public Overridable Property StockExpiryDate() As System.Nullable(Of DateTime)
			Get
				Return _StockExpiryDate
			End Get
			Set(value As System.Nullable(Of DateTime))
				_StockExpiryDate = value
			End Set
		End Property
		''' <summary>
		''' The four audit properties from here to the end are never assigned by the class itself. A
		''' new object leaves them Nothing until a caller or the data layer sets them.
		''' </summary>
		<AdDbColumnInfo(DbType.Int32, "", "CreatedBy", 0, 4, false, false, true, _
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
		<AdDbColumnInfo(DbType.DateTime, "", "CreatedOn", 0, 8, false, false, true, _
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
		<AdDbColumnInfo(DbType.Int32, "", "LastModifiedBy", 0, 4, false, false, true, _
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
		''' <summary>
		''' LastModifiedOn is stored independently of CreatedOn; nothing here keeps it on or after
		''' the creation time.
		''' </summary>
		<AdDbColumnInfo(DbType.DateTime, "", "LastModifiedOn", 0, 8, false, false, true, _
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
