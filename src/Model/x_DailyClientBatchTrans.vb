' Holds one daily client batch transaction as a plain data object, with nineteen private backing
' fields, each exposed through a matching public read/write property, plus two constructors.
' Values arrive either all at once through the full constructor or one at a time through the
' setters after the empty constructor, and they leave only through the getters. No member
' validates, converts or computes anything. Every field except Remarks is Nullable, so a missing
' value stays Nothing rather than becoming zero or a default date. No call order is required.
Imports System

Namespace Model

    ''' <summary>
    ''' Adds storage only. No member here overrides or calls anything on AdEntity, so whatever that
    ''' base supplies is inherited unchanged.
    ''' </summary>
    Public Class x_DailyClientBatchTrans
        Inherits AdEntity

#Region " Vriables "

        ''' <summary>
        ''' Each Nullable field starts as Nothing (HasValue False) until assigned, so reading a
        ''' property on an object built with the empty constructor yields Nothing, not 0.
        ''' </summary>
        Private _DailyClientBatchTransId As Nullable(Of Int32)
        Private _BatchNumber As Nullable(Of Int32)
        Private _AccountId As Nullable(Of Int32)
        Private _AgentClientId As Nullable(Of Int32)
        Private _AccountHeadId As Nullable(Of Int32)
        Private _TransactionDate As Nullable(Of DateTime)
        Private _TransactionType As Nullable(Of Int32)
        ''' <summary>
        ''' Decimal keeps amounts in exact base-ten form, so for example 0.1 plus 0.2 sums to
        ''' exactly 0.3 with no binary rounding error.
        ''' </summary>
        Private _TransactionAmount As Nullable(Of Decimal)
        Private _ModeOfTransactionCode As Nullable(Of Int32)
        Private _TransactionDescriptionId As Nullable(Of Int32)
        Private _OrgElementId As Nullable(Of Int32)
        ''' <summary>
        ''' The only reference-type field; Nothing and an empty string are distinct values, and
        ''' nothing in this class maps one to the other.
        ''' </summary>
        Private _Remarks As String
        Private _PassFlag As Nullable(Of Int32)
        ''' <summary>
        ''' Three-state: True, False or Nothing. A Nothing value used directly as an If condition is
        ''' treated as False, so callers that need to tell "unset" from False must test HasValue
        ''' first.
        ''' </summary>
        Private _IsHostEntry As Nullable(Of Boolean)
        Private _EnteredBy As Nullable(Of Int32)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Leaves every field as Nothing. Both constructors implicitly call MyBase.New(), so
        ''' AdEntity must offer an accessible parameterless constructor.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies the nineteen arguments straight into the fields in declaration order, with no
        ''' checks. Because the arguments are positional and most share the type Int32?, swapping
        ''' two of them, such as accountid and agentclientid, still compiles and stores each value
        ''' in the other's field, so callers must match the order exactly.
        ''' </summary>
        Public Sub New(ByVal dailyclientbatchtransid As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal agentclientid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal transactiondate As Nullable(Of DateTime), ByVal transactiontype As Nullable(Of Int32), ByVal transactionamount As Nullable(Of Decimal), ByVal modeoftransactioncode As Nullable(Of Int32), ByVal transactiondescriptionid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal remarks As String, ByVal passflag As Nullable(Of Int32), ByVal ishostentry As Nullable(Of Boolean), ByVal enteredby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._DailyClientBatchTransId = dailyclientbatchtransid
            Me._BatchNumber = batchnumber
            Me._AccountId = accountid
            Me._AgentClientId = agentclientid
            Me._AccountHeadId = accountheadid
            Me._TransactionDate = transactiondate
            Me._TransactionType = transactiontype
            Me._TransactionAmount = transactionamount
            Me._ModeOfTransactionCode = modeoftransactioncode
            Me._TransactionDescriptionId = transactiondescriptionid
            Me._OrgElementId = orgelementid
            Me._Remarks = remarks
            Me._PassFlag = passflag
            Me._IsHostEntry = ishostentry
            Me._EnteredBy = enteredby
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Overridable on this and every other property lets a subclass replace the accessors. The
        ''' full constructor writes the fields directly, so an overriding getter that does not read
        ''' the base property will not see values passed to that constructor.
        ''' </summary>
        Public Overridable Property DailyClientBatchTransId() As Nullable(Of Int32)
            Get
                Return _DailyClientBatchTransId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _DailyClientBatchTransId = value
            End Set
        End Property

        Public Overridable Property BatchNumber() As Nullable(Of Int32)
            Get
                Return _BatchNumber
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _BatchNumber = value
            End Set
        End Property

        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountId = value
            End Set
        End Property

        Public Overridable Property AgentClientId() As Nullable(Of Int32)
            Get
                Return _AgentClientId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AgentClientId = value
            End Set
        End Property

        Public Overridable Property AccountHeadId() As Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountHeadId = value
            End Set
        End Property

        Public Overridable Property TransactionDate() As Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _TransactionDate = value
            End Set
        End Property

        Public Overridable Property TransactionType() As Nullable(Of Int32)
            Get
                Return _TransactionType
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TransactionType = value
            End Set
        End Property

        ''' <summary>
        ''' Stored exactly as given, with no sign check, rounding or scale change, so zero or
        ''' negative amounts are kept as they are.
        ''' </summary>
        Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
            Get
                Return _TransactionAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TransactionAmount = value
            End Set
        End Property

        Public Overridable Property ModeOfTransactionCode() As Nullable(Of Int32)
            Get
                Return _ModeOfTransactionCode
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _ModeOfTransactionCode = value
            End Set
        End Property

        Public Overridable Property TransactionDescriptionId() As Nullable(Of Int32)
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TransactionDescriptionId = value
            End Set
        End Property

        Public Overridable Property OrgElementId() As Nullable(Of Int32)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _OrgElementId = value
            End Set
        End Property

        ''' <summary>
        ''' Accepts Nothing, an empty string or any length of text, with no trimming.
        ''' </summary>
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a raw Int32?; no range or set of allowed values is enforced here.
        ''' </summary>
        Public Overridable Property PassFlag() As Nullable(Of Int32)
            Get
                Return _PassFlag
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _PassFlag = value
            End Set
        End Property

        Public Overridable Property IsHostEntry() As Nullable(Of Boolean)
            Get
                Return _IsHostEntry
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _IsHostEntry = value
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

        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Neither CreatedOn nor LastModifiedOn is stamped automatically; each holds whatever the
        ''' caller sets, so no ordering between the two is enforced by this class.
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
        ''' Like every other getter, this returns the field with no fallback, so an unset value
        ''' comes back as Nothing, and reading .Value on it throws InvalidOperationException.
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

    End Class

End Namespace
