' Holds one record as seventeen nullable values, with no logic beyond storing and returning them.
' An instance is filled in one of two ways: the parameterless constructor leaves every field
' Nothing for later property-by-property assignment, or the full constructor copies each argument
' into the matching field. Each public property reads and writes exactly one private field. No
' value is validated, derived or linked to another, so any mix of set and unset fields is
' accepted.
Imports System




Namespace Model
Public Class x_DemandDraftPayOrderRealisation
#Region "Private Variables"
''' <summary>
''' Every field is Nullable, so "not set" (HasValue False) is distinct from 0, False or
''' DateTime.MinValue.
''' </summary>
Private _demandDraftPayOrderRealisationId As Nullable(Of Int32)
Private _Mode As Nullable(Of Int32)
''' <summary>
''' As a Nullable(Of Boolean) this has three states: True, False and Nothing.
''' </summary>
Private _Type As Nullable(Of Boolean)
Private _InstrumentNumber As Nullable(Of Int32)
Private _InstrumentDate As Nullable(Of DateTime)
Private _AccountHeadIdTrf As Nullable(Of Int32)
Private _AccountIdTrf As Nullable(Of Int32)
Private _BankListId As Nullable(Of Int32)
Private _BranchListId As Nullable(Of Int32)
Private _EnteredBy As Nullable(Of Int32)
Private _EnteredOn As Nullable(Of DateTime)
Private _PassedBy As Nullable(Of Int32)
Private _PassedOn As Nullable(Of DateTime)
Private _CreatedBy As Nullable(Of Int32)
Private _CreatedOn As Nullable(Of DateTime)
Private _LastModifiedBy As Nullable(Of Int32)
Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructor"
''' <summary>
''' Leaves all seventeen fields as Nothing.
''' </summary>
Public Sub New()
End Sub
''' <summary>
''' All arguments are positional and many share the type Nullable(Of Int32), so swapping two of
''' them, such as banklistid and branchlistid, still compiles and silently stores each in the wrong
''' field.
''' </summary>
Public Sub New(ByVal demanddraftpayorderrealisationid As Nullable(Of Int32), _
ByVal mode As Nullable(Of Int32), _
ByVal type As Nullable(Of Boolean), _
ByVal instrumentnumber As Nullable(Of Int32), _
ByVal instrumentdate As Nullable(Of DateTime), _
ByVal accountheadidtrf As Nullable(Of Int32), _
ByVal accountidtrf As Nullable(Of Int32), _
ByVal banklistid As Nullable(Of Int32), _
ByVal branchlistid As Nullable(Of Int32), _
ByVal enteredby As Nullable(Of Int32), _
ByVal enteredon As Nullable(Of DateTime), _
ByVal passedby As Nullable(Of Int32), _
ByVal passedon As Nullable(Of DateTime), _
ByVal createdby As Nullable(Of Int32), _
ByVal createdon As Nullable(Of DateTime), _
ByVal lastmodifiedby As Nullable(Of Int32), _
ByVal lastmodifiedon As Nullable(Of DateTime) _
)
' The underscore prefix is what tells field from parameter here, because VB is case-insensitive;
' writing Mode = mode inside this constructor would assign the parameter to itself and leave the
' field unset.
_demandDraftPayOrderRealisationId = demanddraftpayorderrealisationid
_Mode = mode
_Type = type
_InstrumentNumber = instrumentnumber
_InstrumentDate = instrumentdate
_AccountHeadIdTrf = accountheadidtrf
_AccountIdTrf = accountidtrf
_BankListId = banklistid
_BranchListId = branchlistid
_EnteredBy = enteredby
_EnteredOn = enteredon
_PassedBy = passedby
_PassedOn = passedon
_CreatedBy = createdby
_CreatedOn = createdon
_LastModifiedBy = lastmodifiedby
_LastModifiedOn = lastmodifiedon
End Sub
#End Region

#Region "Public Properties"

''' <summary>
''' The property is Overridable like every other property here, so a subclass can replace its get or
''' set; the base versions do nothing but pass the value through.
''' </summary>
Public Overridable Property demandDraftPayOrderRealisationId() As Nullable(Of Int32)
Get
	Return _demandDraftPayOrderRealisationId
End Get
Set(ByVal value As Nullable(Of Int32))
	' Assigning Nothing clears the stored value; no check is made for duplicates or ranges.
	_demandDraftPayOrderRealisationId = value
End Set
End Property
Public Overridable Property Mode() As Nullable(Of Int32)
Get
	Return _Mode
End Get
Set(ByVal value As Nullable(Of Int32))
	_Mode = value
End Set
End Property
Public Overridable Property Type() As Nullable(Of Boolean)
Get
	Return _Type
End Get
Set(ByVal value As Nullable(Of Boolean))
	_Type = value
End Set
End Property
Public Overridable Property InstrumentNumber() As Nullable(Of Int32)
Get
	Return _InstrumentNumber
End Get
Set(ByVal value As Nullable(Of Int32))
	_InstrumentNumber = value
End Set
End Property
Public Overridable Property InstrumentDate() As Nullable(Of DateTime)
Get
	Return _InstrumentDate
End Get
Set(ByVal value As Nullable(Of DateTime))
	_InstrumentDate = value
End Set
End Property
Public Overridable Property AccountHeadIdTrf() As Nullable(Of Int32)
Get
	Return _AccountHeadIdTrf
End Get
Set(ByVal value As Nullable(Of Int32))
	_AccountHeadIdTrf = value
End Set
End Property
Public Overridable Property AccountIdTrf() As Nullable(Of Int32)
Get
	Return _AccountIdTrf
End Get
Set(ByVal value As Nullable(Of Int32))
	_AccountIdTrf = value
End Set
End Property
Public Overridable Property BankListId() As Nullable(Of Int32)
Get
	Return _BankListId
End Get
Set(ByVal value As Nullable(Of Int32))
	_BankListId = value
End Set
End Property
Public Overridable Property BranchListId() As Nullable(Of Int32)
Get
	Return _BranchListId
End Get
Set(ByVal value As Nullable(Of Int32))
	_BranchListId = value
End Set
End Property
Public Overridable Property EnteredBy() As Nullable(Of Int32)
Get
	Return _EnteredBy
End Get
Set(ByVal value As Nullable(Of Int32))
	_EnteredBy = value
End Set
End Property
Public Overridable Property EnteredOn() As Nullable(Of DateTime)
Get
	Return _EnteredOn
End Get
Set(ByVal value As Nullable(Of DateTime))
	_EnteredOn = value
End Set
End Property
Public Overridable Property PassedBy() As Nullable(Of Int32)
Get
	Return _PassedBy
End Get
Set(ByVal value As Nullable(Of Int32))
	_PassedBy = value
End Set
End Property
Public Overridable Property PassedOn() As Nullable(Of DateTime)
Get
	Return _PassedOn
End Get
Set(ByVal value As Nullable(Of DateTime))
	_PassedOn = value
End Set
End Property
Public Overridable Property CreatedBy() As Nullable(Of Int32)
Get
	Return _CreatedBy
End Get
Set(ByVal value As Nullable(Of Int32))
	_CreatedBy = value
End Set
End Property
''' <summary>
''' Nothing in this class sets this automatically; it holds only what a caller passes in.
''' </summary>
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
Get
	Return _CreatedOn
End Get
Set(ByVal value As Nullable(Of DateTime))
	_CreatedOn = value
End Set
End Property
Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
Get
	Return _LastModifiedBy
End Get
Set(ByVal value As Nullable(Of Int32))
	_LastModifiedBy = value
End Set
End Property
''' <summary>
''' Setting other properties does not update this or LastModifiedBy; callers must set both
''' themselves.
''' </summary>
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
Get
	Return _LastModifiedOn
End Get
Set(ByVal value As Nullable(Of DateTime))
	_LastModifiedOn = value
End Set
End Property
#End Region

#Region "Extended Peoperties"


#End Region

End Class
End Namespace
