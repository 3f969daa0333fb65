' Holds one miscellaneous-charge record as a plain data object, with every value except Remarks
' wrapped in Nullable so an unset field stays distinct from zero, False or a default date. Callers
' either create an empty instance and set properties one at a time, or pass all sixteen values at
' once through the full constructor. Each property only reads or writes its own private field, and
' nothing validates or relates one value to another, so any rules between fields belong to the
' calling code.
Namespace Model
Public Class x_MiscCharges
#Region "Constructors"

''' <summary>
''' Leaves every backing field at Nothing, so each nullable property reports HasValue = False and
''' Remarks returns Nothing until it is set.
''' </summary>
Public Sub New()

End Sub

''' <summary>
''' Arguments are positional and several share a type, so swapping accountheadid and
''' contraaccountheadid, or fromdate and todate, still compiles and runs; pass Nothing for any value
''' that should stay unset.
''' </summary>
Public Sub New(ByVal miscchargesid As Nullable(Of Int32), _
ByVal transactiontype As Nullable(Of Int32), _
ByVal isfixedamount As Nullable(Of Boolean), _
ByVal accountheadid As Nullable(Of Int32), _
ByVal contraaccountheadid As Nullable(Of Int32), _
ByVal ondate As Nullable(Of DateTime), _
ByVal fromdate As Nullable(Of DateTime), _
ByVal todate As Nullable(Of DateTime), _
ByVal creditper As Nullable(Of Decimal), _
ByVal debitper As Nullable(Of Decimal), _
ByVal isexcludeexistingentries As Nullable(Of Boolean), _
ByVal remarks As String, _
ByVal createdby As Nullable(Of Int32), _
ByVal createdon As Nullable(Of DateTime), _
ByVal lastmodifiedby As Nullable(Of Int32), _
ByVal lastmodifiedon As Nullable(Of DateTime))

	' Writes the backing fields directly rather than through the properties, so a setter
	' overridden in a derived class is not run during construction.
	_MiscChargesId = miscchargesid
	_TransactionType = transactiontype
	_IsFixedAmount = isfixedamount
	_AccountHeadId = accountheadid
	_ContraAccountHeadId = contraaccountheadid
	_OnDate = ondate
	' No check keeps fromdate on or before todate; a FromDate later than ToDate is stored as
	' given.
	_FromDate = fromdate
	_ToDate = todate
	' Decimal values are stored exactly as passed, with no rounding or range check, so 2.5 stays
	' 2.5 and a negative value is accepted.
	_CreditPer = creditper
	_DebitPer = debitper
	_IsExcludeExistingEntries = isexcludeexistingentries
	_Remarks = remarks
	_CreatedBy = createdby
	_CreatedOn = createdon
	_LastModifiedBy = lastmodifiedby
	_LastModifiedOn = lastmodifiedon
End Sub

#End Region

#Region "Public Properties"
Private _MiscChargesId as Nullable(Of Int32)
''' <summary>
''' Overridable lets a derived class intercept reads and writes of any property; the base accessors
''' touch only the backing field.
''' </summary>
Public Overridable Property MiscChargesId() As Nullable(Of Int32)
	Get
		Return _MiscChargesId
	End Get
	Set(ByVal value As nullable(of Int32))
		_MiscChargesId = value
	End Set
End Property 

Private _TransactionType as Nullable(Of Int32)
Public Overridable Property TransactionType() As Nullable(Of Int32)
	Get
		Return _TransactionType
	End Get
	Set(ByVal value As nullable(of Int32))
		_TransactionType = value
	End Set
End Property 

Private _IsFixedAmount as Nullable(Of Boolean)
''' <summary>
''' In a VB If condition an unset value here acts as False, so code that must tell unset from False
''' has to test HasValue first.
''' </summary>
Public Overridable Property IsFixedAmount() As Nullable(Of Boolean)
	Get
		Return _IsFixedAmount
	End Get
	Set(ByVal value As nullable(of Boolean))
		_IsFixedAmount = value
	End Set
End Property 

Private _AccountHeadId as Nullable(Of Int32)
Public Overridable Property AccountHeadId() As Nullable(Of Int32)
	Get
		Return _AccountHeadId
	End Get
	Set(ByVal value As nullable(of Int32))
		_AccountHeadId = value
	End Set
End Property 

Private _ContraAccountHeadId as Nullable(Of Int32)
Public Overridable Property ContraAccountHeadId() As Nullable(Of Int32)
	Get
		Return _ContraAccountHeadId
	End Get
	Set(ByVal value As nullable(of Int32))
		_ContraAccountHeadId = value
	End Set
End Property 

Private _OnDate as Nullable(Of DateTime)
Public Overridable Property OnDate() As Nullable(Of DateTime)
	Get
		Return _OnDate
	End Get
	Set(ByVal value As nullable(of DateTime))
		_OnDate = value
	End Set
End Property 

Private _FromDate as Nullable(Of DateTime)
Public Overridable Property FromDate() As Nullable(Of DateTime)
	Get
		Return _FromDate
	End Get
	Set(ByVal value As nullable(of DateTime))
		_FromDate = value
	End Set
End Property 

Private _ToDate as Nullable(Of DateTime)
Public Overridable Property ToDate() As Nullable(Of DateTime)
	Get
		Return _ToDate
	End Get
	Set(ByVal value As nullable(of DateTime))
		_ToDate = value
	End Set
End Property 

Private _CreditPer as Nullable(Of Decimal)
Public Overridable Property CreditPer() As Nullable(Of Decimal)
	Get
		Return _CreditPer
	End Get
	Set(ByVal value As nullable(of Decimal))
		_CreditPer = value
	End Set
End Property 

Private _DebitPer as Nullable(Of Decimal)
Public Overridable Property DebitPer() As Nullable(Of Decimal)
	Get
		Return _DebitPer
	End Get
	Set(ByVal value As nullable(of Decimal))
		_DebitPer = value
	End Set
End Property 

Private _IsExcludeExistingEntries as Nullable(Of Boolean)
Public Overridable Property IsExcludeExistingEntries() As Nullable(Of Boolean)
	Get
		Return _IsExcludeExistingEntries
	End Get
	Set(ByVal value As nullable(of Boolean))
		_IsExcludeExistingEntries = value
	End Set
End Property 

Private _Remarks as String
''' <summary>
''' Remarks is the only field not wrapped in Nullable, since a String can already be Nothing; an
''' empty string and Nothing are stored as different values.
''' </summary>
Public Overridable Property Remarks() As String
	Get
		Return _Remarks
	End Get
	Set(ByVal value As String)
		_Remarks = value
	End Set
End Property 

Private _CreatedBy as Nullable(Of Int32)
''' <summary>
''' The audit fields are set by the caller like any other value; nothing in this class fills
''' CreatedOn or LastModifiedOn automatically.
''' </summary>
Public Overridable Property CreatedBy() As Nullable(Of Int32)
	Get
		Return _CreatedBy
	End Get
	Set(ByVal value As nullable(of Int32))
		_CreatedBy = value
	End Set
End Property 

Private _CreatedOn as Nullable(Of DateTime)
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
	Get
		Return _CreatedOn
	End Get
	Set(ByVal value As nullable(of DateTime))
		_CreatedOn = value
	End Set
End Property 

Private _LastModifiedBy as Nullable(Of Int32)
Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
	Get
		Return _LastModifiedBy
	End Get
	Set(ByVal value As nullable(of Int32))
		_LastModifiedBy = value
	End Set
End Property 

Private _LastModifiedOn as Nullable(Of DateTime)
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
	Get
		Return _LastModifiedOn
	End Get
	Set(ByVal value As nullable(of DateTime))
		_LastModifiedOn = value
	End Set
End Property 
#End Region

End Class
End Namespace
