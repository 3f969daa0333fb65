' Holds one daily transfer record as a set of independent values: identifiers for two agent
' clients, type and mode codes, an amount, a date, a narration and audit fields. A caller can fill
' it through the parameterless constructor followed by property assignments, or all at once
' through the fourteen-argument constructor; both routes write the same backing fields. No member
' checks, converts or relates any value to another, so callers own all validation.
Imports System
Imports Microsoft.VisualBasic

Namespace Model

Public Class x_DailyTransferClient
	
#Region " Member Variables "

    ''' <summary>
    ''' Every numeric and date field is Nullable, so a new object reports HasValue False for each
    ''' until a value is assigned; reading .Value without checking HasValue throws
    ''' InvalidOperationException.
    ''' </summary>
    Private _DailyTransferClientId As Nullable(Of System.Int32)
    Private _AgentClientId As Nullable(Of System.Int32)
    ''' <summary>
    ''' Nothing requires this to differ from AgentClientId, or to be set when AgentClientId is set.
    ''' </summary>
    Private _TransferToAgentClientId As Nullable(Of System.Int32)
    Private _TransactionType As Nullable(Of System.Int32)
    ''' <summary>
    ''' Decimal keeps exact base-ten amounts; no sign or range is enforced, so zero or negative
    ''' amounts pass through unchanged.
    ''' </summary>
    Private _TransactionAmount As Nullable(Of System.Decimal)
    Private _ModeOfTransaction As Nullable(Of System.Int32)
    Private _TransactionDate As Nullable(Of System.DateTime)
    ''' <summary>
    ''' As a reference type this can hold Nothing or an empty string, and the two stay distinct.
    ''' </summary>
    Private _Narration As String
    Private _EnteredBy As Nullable(Of System.Int32)
    Private _PassedBy As Nullable(Of System.Int32)
    Private _CreatedBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' Audit values are only stored; nothing here stamps CreatedOn or LastModifiedOn, and
    ''' DateTime.Kind is kept as given, so they stay Nothing unless a caller sets them.
    ''' </summary>
    Private _CreatedOn As Nullable(Of System.DateTime)
    Private _LastModifiedBy As Nullable(Of System.Int32)
    Private _LastModifiedOn As Nullable(Of System.DateTime)

#End Region

#Region " Class Properties "

    ''' <summary>
    ''' Properties are Overridable, so a derived type may add behaviour on get or set; the full
    ''' constructor writes the fields directly and bypasses any such override.
    ''' </summary>
    Public Overridable Property DailyTransferClientId() As Nullable(Of System.Int32)
        Get
            Return _DailyTransferClientId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _DailyTransferClientId = Value
        End Set
    End Property

    Public Overridable Property AgentClientId() As Nullable(Of System.Int32)
        Get
            Return _AgentClientId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _AgentClientId = Value
        End Set
    End Property

    Public Overridable Property TransferToAgentClientId() As Nullable(Of System.Int32)
        Get
            Return _TransferToAgentClientId
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _TransferToAgentClientId = Value
        End Set
    End Property

    Public Overridable Property TransactionType() As Nullable(Of System.Int32)
        Get
            Return _TransactionType
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _TransactionType = Value
        End Set
    End Property

    Public Overridable Property TransactionAmount() As Nullable(Of System.Decimal)
        Get
            Return _TransactionAmount
        End Get
        Set(ByVal Value As Nullable(Of System.Decimal))
            _TransactionAmount = Value
        End Set
    End Property

    Public Overridable Property ModeOfTransaction() As Nullable(Of System.Int32)
        Get
            Return _ModeOfTransaction
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _ModeOfTransaction = Value
        End Set
    End Property

    Public Overridable Property TransactionDate() As Nullable(Of System.DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _TransactionDate = Value
        End Set
    End Property

    Public Overridable Property Narration() As String
        Get
            Return _Narration
        End Get
        Set(ByVal Value As String)
            _Narration = Value
        End Set
    End Property

    Public Overridable Property EnteredBy() As Nullable(Of System.Int32)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _EnteredBy = Value
        End Set
    End Property

    Public Overridable Property PassedBy() As Nullable(Of System.Int32)
        Get
            Return _PassedBy
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _PassedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of System.Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of System.Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of System.Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _LastModifiedOn = Value
        End Set
    End Property


#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at Nothing, so each nullable reports HasValue False and Narration is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' VB is case-insensitive, so each lowercase parameter hides the property of the same name
    ''' inside this body, which is why the assignments target the underscore fields. Nine parameters
    ''' share type Nullable(Of Int32), so swapping two positional arguments, for example EnteredBy
    ''' and PassedBy, compiles and silently stores values in the wrong fields; named arguments avoid
    ''' this.
    ''' </summary>
    Public Sub New(ByVal dailytransferclientid As Nullable(Of System.Int32),ByVal agentclientid As Nullable(Of System.Int32),ByVal transfertoagentclientid As Nullable(Of System.Int32),ByVal transactiontype As Nullable(Of System.Int32),ByVal transactionamount As Nullable(Of System.Decimal),ByVal modeoftransaction As Nullable(Of System.Int32),ByVal transactiondate As Nullable(Of System.DateTime),ByVal narration As String,ByVal enteredby As Nullable(Of System.Int32),ByVal passedby As Nullable(Of System.Int32),ByVal createdby As Nullable(Of System.Int32),ByVal createdon As Nullable(Of System.DateTime),ByVal lastmodifiedby As Nullable(Of System.Int32),ByVal lastmodifiedon As Nullable(Of System.DateTime))
        _DailyTransferClientId = dailytransferclientid
        _AgentClientId = agentclientid
        _TransferToAgentClientId = transfertoagentclientid
        _TransactionType = transactiontype
        _TransactionAmount = transactionamount
        _ModeOfTransaction = modeoftransaction
        _TransactionDate = transactiondate
        _Narration = narration
        _EnteredBy = enteredby
        _PassedBy = passedby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        ' Assignment order has no effect here, since no field is derived from another.
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

End Class

End Namespace
