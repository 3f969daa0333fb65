' Holds the values of one payable demand draft as plain state. Each value sits in a private field
' and is read or written unchanged through a matching public property, with no checks, defaults or
' derived values. The parameterless constructor leaves every field empty, and the full constructor
' copies 22 arguments into the fields in declaration order. No property reads another field, so
' properties can be set in any order. Option Strict makes implicit narrowing conversions and late
' binding compile errors throughout the class.
Option Strict On
Option Explicit On

Imports System
Imports Pelravia.Framework.Base

Namespace Model
    ''' <summary>
    ''' Inherits AdEntity and adds only the 22 fields below and their Overridable properties, so a
    ''' subclass can replace any getter or setter.
    ''' </summary>
    Public Class x_DemandDraftPayable
        Inherits AdEntity

        ''' <summary>
        ''' Every field except _InFavourOf is Nullable(Of T), so HasValue False tells "not set"
        ''' apart from 0, False or a real date; _InFavourOf is a String and uses Nothing for the
        ''' same purpose.
        ''' </summary>
        Private _DemandDraftPayableId As Nullable(Of Int32)
        ''' <summary>
        ''' In VB, Date and DateTime are both System.DateTime, so these Date fields keep a time of
        ''' day just as the DateTime audit fields do.
        ''' </summary>
        Private _DemandDraftDate As Nullable(Of Date)
        Private _CreditTransactionDate As Nullable(Of Date)
        Private _DebitTransactionDate As Nullable(Of Date)
        Private _AccountHeadId As Nullable(Of Int32)
        Private _BankListId As Nullable(Of Int32)
        Private _BranchListId As Nullable(Of Int32)
        ''' <summary>
        ''' Being Int32, the instrument number holds at most 2,147,483,647 and keeps no leading
        ''' zeros: an input of 000123 is stored as 123.
        ''' </summary>
        Private _InstrumentNumber As Nullable(Of Int32)
        ''' <summary>
        ''' Decimal keeps amounts such as 1250.50 exact. No rounding, sign check or scale limit is
        ''' applied.
        ''' </summary>
        Private _Amount As Nullable(Of Decimal)
        ''' <summary>
        ''' The two commissions are kept apart from _Amount, and nothing in this class adds them
        ''' together or compares them.
        ''' </summary>
        Private _OurCommission As Nullable(Of Decimal)
        Private _OtherBankCommission As Nullable(Of Decimal)
        Private _InFavourOf As String
        ''' <summary>
        ''' The three status flags are independent three-state values (True, False, Nothing).
        ''' Nothing here enforces an order, so IsRealised may be True while IsPresented is Nothing.
        ''' </summary>
        Private _IsPrinted As Nullable(Of Boolean)
        Private _IsPresented As Nullable(Of Boolean)
        Private _IsRealised As Nullable(Of Boolean)
        ''' <summary>
        ''' Each transaction id is not checked against its date field: CreditTransactionId can hold
        ''' a value while CreditTransactionDate is Nothing.
        ''' </summary>
        Private _CreditTransactionId As Nullable(Of Int32)
        Private _DebitTransactionId As Nullable(Of Int32)
        ''' <summary>
        ''' The audit fields are filled only by callers. Setting any other property does not update
        ''' LastModifiedBy or LastModifiedOn.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
        Private _BatchTransactionId As Nullable(Of Int32)

        ''' <summary>
        ''' Leaves every Nullable field with HasValue False and _InFavourOf as Nothing, ready for
        ''' property-by-property assignment.
        ''' </summary>
        Public Sub New()
        End Sub 'New

        ''' <summary>
        ''' Arguments are positional and must follow this exact order. Neighbouring parameters of
        ''' the same type, such as banklistid and branchlistid, accept each other's values without a
        ''' compile error. Any argument may be Nothing and is stored as is.
        ''' </summary>
        Public Sub New(ByVal demanddraftpayableid As Nullable(Of Int32), ByVal demanddraftdate As Nullable(Of Date), ByVal credittransactiondate As Nullable(Of Date), ByVal debittransactiondate As Nullable(Of Date), ByVal accountheadid As Nullable(Of Int32), ByVal banklistid As Nullable(Of Int32), ByVal branchlistid As Nullable(Of Int32), ByVal instrumentnumber As Nullable(Of Int32), ByVal amount As Nullable(Of Decimal), ByVal ourcommission As Nullable(Of Decimal), ByVal otherbankcommission As Nullable(Of Decimal), ByVal infavourof As String, ByVal isprinted As Nullable(Of Boolean), _
            ByVal ispresented As Nullable(Of Boolean), ByVal isrealised As Nullable(Of Boolean), ByVal credittransactionid As Nullable(Of Int32), ByVal debittransactionid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal batchtransactionid As Nullable(Of Int32))
            ' Each Nullable argument is copied by value, so later changes to the caller's
            ' variables do not reach this object; the string parameter shares its reference, but
            ' strings cannot be changed in place.
            _DemandDraftPayableId = demanddraftpayableid
            _DemandDraftDate = demanddraftdate
            _CreditTransactionDate = credittransactiondate
            _DebitTransactionDate = debittransactiondate
            _AccountHeadId = accountheadid
            _BankListId = banklistid
            _BranchListId = branchlistid
            _InstrumentNumber = instrumentnumber
            _Amount = amount
            _OurCommission = ourcommission
            _OtherBankCommission = otherbankcommission
            _InFavourOf = infavourof
            _IsPrinted = isprinted
            _IsPresented = ispresented
            _IsRealised = isrealised
            _CreditTransactionId = credittransactionid
            _DebitTransactionId = debittransactionid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _BatchTransactionId = batchtransactionid
        End Sub 'New

        ''' <summary>
        ''' Any value, including Nothing, is accepted and returned unchanged. Every property below
        ''' follows the same get/set pattern over its own field.
        ''' </summary>
        Public Overridable Property DemandDraftPayableId() As Nullable(Of Int32)
            Get
                Return _DemandDraftPayableId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _DemandDraftPayableId = Value
            End Set
        End Property

        Public Overridable Property DemandDraftDate() As Nullable(Of Date)
            Get
                Return _DemandDraftDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _DemandDraftDate = Value
            End Set
        End Property

        Public Overridable Property CreditTransactionDate() As Nullable(Of Date)
            Get
                Return _CreditTransactionDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _CreditTransactionDate = Value
            End Set
        End Property

        Public Overridable Property DebitTransactionDate() As Nullable(Of Date)
            Get
                Return _DebitTransactionDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _DebitTransactionDate = Value
            End Set
        End Property

        Public Overridable Property AccountHeadId() As Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _AccountHeadId = Value
            End Set
        End Property

        Public Overridable Property BankListId() As Nullable(Of Int32)
            Get
                Return _BankListId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _BankListId = Value
            End Set
        End Property

        Public Overridable Property BranchListId() As Nullable(Of Int32)
            Get
                Return _BranchListId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _BranchListId = Value
            End Set
        End Property

        Public Overridable Property InstrumentNumber() As Nullable(Of Int32)
            Get
                Return _InstrumentNumber
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _InstrumentNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading Amount.Value when the property is Nothing throws InvalidOperationException.
        ''' GetValueOrDefault() returns 0 instead.
        ''' </summary>
        Public Overridable Property Amount() As Nullable(Of Decimal)
            Get
                Return _Amount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _Amount = Value
            End Set
        End Property

        Public Overridable Property OurCommission() As Nullable(Of Decimal)
            Get
                Return _OurCommission
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _OurCommission = Value
            End Set
        End Property

        Public Overridable Property OtherBankCommission() As Nullable(Of Decimal)
            Get
                Return _OtherBankCommission
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _OtherBankCommission = Value
            End Set
        End Property

        ''' <summary>
        ''' No trimming or empty check is done, so an empty string and Nothing are stored as
        ''' different values.
        ''' </summary>
        Public Overridable Property InFavourOf() As String
            Get
                Return _InFavourOf
            End Get
            Set(ByVal Value As String)
                _InFavourOf = Value
            End Set
        End Property

        ''' <summary>
        ''' Use GetValueOrDefault() to turn an unset flag into False before testing it.
        ''' </summary>
        Public Overridable Property IsPrinted() As Nullable(Of Boolean)
            Get
                Return _IsPrinted
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                _IsPrinted = Value
            End Set
        End Property

        Public Overridable Property IsPresented() As Nullable(Of Boolean)
            Get
                Return _IsPresented
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                _IsPresented = Value
            End Set
        End Property

        Public Overridable Property IsRealised() As Nullable(Of Boolean)
            Get
                Return _IsRealised
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                _IsRealised = Value
            End Set
        End Property

        Public Overridable Property CreditTransactionId() As Nullable(Of Int32)
            Get
                Return _CreditTransactionId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreditTransactionId = Value
            End Set
        End Property

        Public Overridable Property DebitTransactionId() As Nullable(Of Int32)
            Get
                Return _DebitTransactionId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _DebitTransactionId = Value
            End Set
        End Property

        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The DateTime Kind is kept as supplied and is not converted between local time and UTC.
        ''' </summary>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' BatchTransactionId is the last constructor parameter and, like the other ids, is stored
        ''' without any lookup or range check.
        ''' </summary>
        Public Overridable Property BatchTransactionId() As Nullable(Of Int32)
            Get
                Return _BatchTransactionId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _BatchTransactionId = Value
            End Set
        End Property

    End Class 'x_DemandDraftPayable
End Namespace
