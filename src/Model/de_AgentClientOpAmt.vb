' Stores one agent-client amount transaction as plain values, with no logic beyond keeping and
' returning them. Each value sits in a private field behind an Overridable property that gets and
' sets it unchanged, so nothing checks ranges, signs or how fields relate. An object is either
' built empty and filled through the properties, or built in one call by the full constructor,
' which writes every field in parameter order. All values except Remarks are Nullable structures,
' so an unknown value is Nothing rather than zero.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace a getter or setter, but the fields
''' are private and such a class must still go through the base property to reach the stored value.
''' </summary>
Public Class de_AgentClientOpAmt


#Region "Constructor"
    ''' <summary>
    ''' Leaves each Nullable field without a value and Remarks as Nothing, so reading
    ''' TransactionAmount.Value before it is set throws InvalidOperationException.
    ''' </summary>
    Sub New()
    End Sub


    ''' <summary>
    ''' Arguments bind by position only: ten of the fifteen parameters are Nullable(Of Integer), so
    ''' passing createdby where enteredby belongs still compiles and stores the wrong id.
    ''' </summary>
    Public Sub New(ByVal agentclientopamtid As System.Nullable(Of Integer), ByVal agentclientid As System.Nullable(Of Integer), ByVal transactiondate As System.Nullable(Of Date), ByVal transactionamount As System.Nullable(Of Decimal), ByVal transactiontype As System.Nullable(Of Integer), ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal modeoftransactioncode As System.Nullable(Of Integer), ByVal transactiondescriptionid As System.Nullable(Of Integer), ByVal remarks As String, ByVal ledgeragentclientid As System.Nullable(Of Integer)) ' Adding Remarks & TranascationDescriptionID for Client deposit 24.02.2010
        ' Fields are assigned directly rather than through the properties, so a setter overridden
        ' in a derived class does not run during construction.
        Me._AgentClientOpAmtId = agentclientopamtid
        Me._AgentClientId = agentclientid
        Me._TransactionDate = transactiondate
        Me._TransactionAmount = transactionamount
        Me._TransactionType = transactiontype
        Me._EnteredBy = enteredby
        Me._PassedBy = passedby
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._ModeOfTransactionCode = modeoftransactioncode
        Me._TransactionDescriptionId = transactiondescriptionid
        ' Remarks is stored as given, so Nothing and an empty string remain different values.
        Me._Remarks = remarks
        ' ledgerAgentClientId is kept apart from AgentClientId; nothing here requires the two to
        ' match or either to be set.
        Me._ledgerAgentClientId = ledgeragentclientid
    End Sub

#End Region


#Region "Methods & Properties"
    Private _AgentClientOpAmtId As System.Nullable(Of Integer)
    Public Overridable Property AgentClientOpAmtId() As System.Nullable(Of Integer)
        Get
            Return _AgentClientOpAmtId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AgentClientOpAmtId = Value
        End Set
    End Property

    Private _AgentClientId As System.Nullable(Of Integer)
    Public Overridable Property AgentClientId() As System.Nullable(Of Integer)
        Get
            Return _AgentClientId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AgentClientId = Value
        End Set
    End Property

    Private _TransactionDate As System.Nullable(Of Date)
    Public Overridable Property TransactionDate() As System.Nullable(Of Date)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _TransactionDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal keeps exact decimal digits, so 0.1 plus 0.2 gives exactly 0.3; the sign of the
    ''' amount is not checked.
    ''' </summary>
    Private _TransactionAmount As System.Nullable(Of Decimal)
    Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
        Get
            Return _TransactionAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _TransactionAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer codes such as TransactionType and ModeOfTransactionCode have no meaning defined in
    ''' this class, and any integer is accepted.
    ''' </summary>
    Private _TransactionType As System.Nullable(Of Integer)
    Public Overridable Property TransactionType() As System.Nullable(Of Integer)
        Get
            Return _TransactionType
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _TransactionType = Value
        End Set
    End Property

    Private _EnteredBy As System.Nullable(Of Integer)
    Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _EnteredBy = Value
        End Set
    End Property

    Private _PassedBy As System.Nullable(Of Integer)
    Public Overridable Property PassedBy() As System.Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _PassedBy = Value
        End Set
    End Property

    Private _CreatedBy As System.Nullable(Of Integer)
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn and LastModifiedOn are never filled automatically, and nothing keeps
    ''' LastModifiedOn at or after CreatedOn.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of Date)
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property

    Private _LastModifiedBy As System.Nullable(Of Integer)
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of Date)
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property

    Private _ModeOfTransactionCode As System.Nullable(Of Integer)
    Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of Integer)
        Get
            Return _ModeOfTransactionCode
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ModeOfTransactionCode = Value
        End Set
    End Property

    Private _TransactionDescriptionId As System.Nullable(Of Integer)
    Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Integer)
        Get
            Return _TransactionDescriptionId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _TransactionDescriptionId = Value
        End Set
    End Property


    Private _Remarks As String
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' The lowercase first letter is part of the name; VB code ignores case, but reflection lookups
    ''' such as Type.GetProperty are case-sensitive by default.
    ''' </summary>
    Private _ledgerAgentClientId As System.Nullable(Of Integer)
    Public Overridable Property ledgerAgentClientId() As System.Nullable(Of Integer)
        Get
            Return _ledgerAgentClientId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ledgerAgentClientId = Value
        End Set
    End Property

#End Region

End Class
End Namespace
