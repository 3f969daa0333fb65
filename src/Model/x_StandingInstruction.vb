' Holds one standing-instruction record as a plain data object. The record has a debit side and a
' credit side, each given by a head id and an account id, plus an amount, a first execution date,
' two integer scheduling values, remarks, audit fields, and a stop date with remarks. Either
' constructor fills the private fields, and each public property reads or writes exactly one of
' them with no checks, conversions or side effects. No field depends on another, so properties may
' be set in any order. Every non-string field is Nullable, so a caller can tell a value that was
' never supplied from a real zero or minimum date.
Namespace Model
Public Class x_StandingInstruction

#Region " Member Variables "

    ''' <summary>
    ''' Nothing (HasValue False) until assigned, so an object built with the parameterless
    ''' constructor reports no id rather than 0.
    ''' </summary>
    Private _StandingInstructionId As Nullable(Of Integer)
    Private _DebitAccountHeadId As Nullable(Of Integer)
    Private _DebitAccountId As Nullable(Of Integer)
    Private _CreditAccountHeadId As Nullable(Of Integer)
    Private _CreditAccountId As Nullable(Of Integer)
    ''' <summary>
    ''' Decimal keeps the amount exact in base ten. No sign or range check is applied, so whatever
    ''' is set is stored as given.
    ''' </summary>
    Private _TransferAmount As Nullable(Of Decimal)
    Private _FirstExecutionDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Stored as a raw integer alongside _ExecutionPeriod. Nothing here ties the two together or
    ''' limits their ranges.
    ''' </summary>
    Private _ExecutionFrequency As Nullable(Of Integer)
    Private _ExecutionPeriod As Nullable(Of Integer)
    ''' <summary>
    ''' Strings are reference types, so this field and _StopRemarks default to Nothing rather than
    ''' an empty string when not supplied.
    ''' </summary>
    Private _DefaultRemarks As String
    Private _EnteredBy As Nullable(Of Integer)
    Private _PassedBy As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Held independently of _FirstExecutionDate, and no ordering between the two dates is enforced
    ''' here.
    ''' </summary>
    Private _StopDate As Nullable(Of DateTime)
    Private _StopRemarks As String

#End Region

#Region " Methods "

    ''' <summary>
    ''' Leaves every field at its default, so an object built this way and then filled through
    ''' properties starts with all nullable values empty and both strings Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and many share the type Nullable(Of Integer). Swapping two of them,
    ''' such as debitaccountid and creditaccountid, still compiles and silently reverses the
    ''' transfer sides. The parameter order matches the field list above, and passing Nothing for
    ''' any nullable argument stores an empty value.
    ''' </summary>
    Public Sub New(ByVal standinginstructionid As Nullable(Of Integer), ByVal debitaccountheadid As Nullable(Of Integer), ByVal debitaccountid As Nullable(Of Integer), ByVal creditaccountheadid As Nullable(Of Integer), ByVal creditaccountid As Nullable(Of Integer), ByVal transferamount As Nullable(Of Decimal), ByVal firstexecutiondate As Nullable(Of DateTime), ByVal executionfrequency As Nullable(Of Integer), ByVal executionperiod As Nullable(Of Integer), ByVal defaultremarks As String, ByVal enteredby As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal stopdate As Nullable(Of DateTime), ByVal stopremarks As String)
        _StandingInstructionId = standinginstructionid
        _DebitAccountHeadId = debitaccountheadid
        _DebitAccountId = debitaccountid
        _CreditAccountHeadId = creditaccountheadid
        _CreditAccountId = creditaccountid
        _TransferAmount = transferamount
        _FirstExecutionDate = firstexecutiondate
        _ExecutionFrequency = executionfrequency
        _ExecutionPeriod = executionperiod
        _DefaultRemarks = defaultremarks
        _EnteredBy = enteredby
        _PassedBy = passedby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _StopDate = stopdate
        _StopRemarks = stopremarks
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Overridable lets a derived class replace any accessor. This base version returns and stores
    ''' the field directly.
    ''' </summary>
    Public Overridable Property StandingInstructionId() As Nullable(Of Integer)
        Get
            Return _StandingInstructionId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _StandingInstructionId = Value
        End Set
    End Property

    Public Overridable Property DebitAccountHeadId() As Nullable(Of Integer)
        Get
            Return _DebitAccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _DebitAccountHeadId = Value
        End Set
    End Property

    Public Overridable Property DebitAccountId() As Nullable(Of Integer)
        Get
            Return _DebitAccountId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _DebitAccountId = Value
        End Set
    End Property

    Public Overridable Property CreditAccountHeadId() As Nullable(Of Integer)
        Get
            Return _CreditAccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreditAccountHeadId = Value
        End Set
    End Property

    Public Overridable Property CreditAccountId() As Nullable(Of Integer)
        Get
            Return _CreditAccountId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreditAccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' For example, after TransferAmount = 250.75D, TransferAmount.HasValue is True and .Value is
    ''' 250.75. Setting it to Nothing clears it again.
    ''' </summary>
    Public Overridable Property TransferAmount() As Nullable(Of Decimal)
        Get
            Return _TransferAmount
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _TransferAmount = Value
        End Set
    End Property

    Public Overridable Property FirstExecutionDate() As Nullable(Of DateTime)
        Get
            Return _FirstExecutionDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _FirstExecutionDate = Value
        End Set
    End Property

    Public Overridable Property ExecutionFrequency() As Nullable(Of Integer)
        Get
            Return _ExecutionFrequency
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ExecutionFrequency = Value
        End Set
    End Property

    Public Overridable Property ExecutionPeriod() As Nullable(Of Integer)
        Get
            Return _ExecutionPeriod
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ExecutionPeriod = Value
        End Set
    End Property

    Public Overridable Property DefaultRemarks() As String
        Get
            Return _DefaultRemarks
        End Get
        Set(ByVal Value As String)
            _DefaultRemarks = Value
        End Set
    End Property

    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _EnteredBy = Value
        End Set
    End Property

    Public Overridable Property PassedBy() As Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _PassedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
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
    ''' Reads and writes only _StopDate, so setting it does not change StopRemarks or any other
    ''' field.
    ''' </summary>
    Public Overridable Property StopDate() As Nullable(Of DateTime)
        Get
            Return _StopDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _StopDate = Value
        End Set
    End Property

    Public Overridable Property StopRemarks() As String
        Get
            Return _StopRemarks
        End Get
        Set(ByVal Value As String)
            _StopRemarks = Value
        End Set
    End Property
#End Region

End Class
End Namespace
