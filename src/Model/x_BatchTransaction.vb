' Holds one batch transaction record as a plain set of values, with no validation, calculation or
' behaviour of its own. Every value field except the three strings is a System.Nullable, so a
' missing value stays Nothing rather than becoming zero, False or a minimum date. Callers either
' build an empty instance and fill properties one at a time, or pass all twenty-four values at
' once to the long constructor; both routes end in the same private fields. Each property reads
' and writes only its own backing field, so setting one never changes another.
Namespace Model
''' <summary>
''' Not marked NotInheritable, and every property is Overridable, so a derived class can replace any
''' getter or setter.
''' </summary>
Public Class x_BatchTransaction
    #Region " Constructors "
    
    ''' <summary>
    ''' Leaves every field at its default, which is Nothing for each nullable and each string, so
    ''' HasValue is False on every nullable property until a caller sets it.
    ''' </summary>
    Public Sub New()
        ' Nothing for now
    End Sub
    
    ''' <summary>
    ''' Arguments are positional, and many share the type Nullable(Of Integer), so passing batchid
    ''' and accountid in swapped order compiles and silently stores each value in the other's field;
    ''' named arguments guard against that. Any argument may be Nothing.
    ''' </summary>
    Public Sub New( _
            ByVal batchtransactionid As System.Nullable(Of Integer), _
            ByVal batchid As System.Nullable(Of Integer), _
            ByVal accountid As System.Nullable(Of Integer), _
            ByVal transactiontype As System.Nullable(Of Integer), _
            ByVal transactionamount As System.Nullable(Of Decimal), _
            ByVal modeoftransactioncode As System.Nullable(Of Integer), _
            ByVal transactiondescriptionid As System.Nullable(Of Integer), _
            ByVal remarks As String, _
            ByVal enteredby As System.Nullable(Of Integer), _
            ByVal passflag As System.Nullable(Of Boolean), _
            ByVal chequenumber As String, _
            ByVal chequedate As System.Nullable(Of DateTime), _
            ByVal chequepaidto As String, _
            ByVal orgelementid As System.Nullable(Of Integer), _
            ByVal accountheadid As System.Nullable(Of Integer), _
            ByVal createdby As System.Nullable(Of Integer), _
            ByVal createdon As System.Nullable(Of DateTime), _
            ByVal lastmodifiedby As System.Nullable(Of Integer), _
            ByVal lastmodifiedon As System.Nullable(Of DateTime), _
            ByVal ishostentry As System.Nullable(Of Boolean), _
            ByVal ismanytomany As System.Nullable(Of Boolean), _
            ByVal instrumenttypeid As System.Nullable(Of Integer), _
            ByVal instrumentid As System.Nullable(Of Integer), _
            ByVal otherreceivableid As System.Nullable(Of Integer) _
            )
        ' Writes the backing fields directly instead of going through the properties, so a derived
        ' class that overrides a setter does not see these initial values pass through its
        ' override.
        Me._BatchTransactionId = batchtransactionid
        Me._BatchId = batchid
        Me._AccountId = accountid
        Me._TransactionType = transactiontype
        ' Decimal keeps the amount exact in base ten, and a Nothing amount stays distinct from an
        ' amount of zero.
        Me._TransactionAmount = transactionamount
        Me._ModeOfTransactionCode = modeoftransactioncode
        Me._TransactionDescriptionId = transactiondescriptionid
        ' Strings are stored as given, with no trimming or length check, so Nothing and an empty
        ' string remain different values.
        Me._Remarks = remarks
        Me._EnteredBy = enteredby
        ' Three states are possible here, True, False or Nothing, and code that reads the flag has
        ' to decide what Nothing means for it.
        Me._PassFlag = passflag
        Me._ChequeNumber = chequenumber
        ' Stored exactly as passed, including any time-of-day part; nothing here truncates it to a
        ' date.
        Me._ChequeDate = chequedate
        Me._ChequePaidTo = chequepaidto
        Me._OrgElementId = orgelementid
        Me._AccountHeadId = accountheadid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        ' Both flags are three-state like PassFlag, so an unset flag is Nothing rather than False.
        Me._isHostEntry = ishostentry
        Me._isManyToMany = ismanytomany
        Me._InstrumentTypeId = instrumenttypeid
        Me._InstrumentId = instrumentid
        Me._OtherReceivableId = otherreceivableid
    End Sub
    
    #End Region 
    
    #Region " Public Properties "
    
    ''' <summary>
    ''' Each private field backs one property and is written only by that property's setter and by
    ''' the long constructor.
    ''' </summary>
    Private _BatchTransactionId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Returns Nothing until set; reading .Value without first checking HasValue throws
    ''' InvalidOperationException on a record that never received this id.
    ''' </summary>
    Public Overridable Property BatchTransactionId() As System.Nullable(Of Integer)
        Get
            Return Me._BatchTransactionId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._BatchTransactionId = Value
        End Set
    End Property
    
    Private _BatchId As System.Nullable(Of Integer)
    Public Overridable Property BatchId() As System.Nullable(Of Integer)
        Get
            Return Me._BatchId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._BatchId = Value
        End Set
    End Property
    
    Private _AccountId As System.Nullable(Of Integer)
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return Me._AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._AccountId = Value
        End Set
    End Property
    
    Private _TransactionType As System.Nullable(Of Integer)
    Public Overridable Property TransactionType() As System.Nullable(Of Integer)
        Get
            Return Me._TransactionType
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._TransactionType = Value
        End Set
    End Property
    
    Private _TransactionAmount As System.Nullable(Of Decimal)
    ''' <summary>
    ''' No rule restricts sign or scale, so a negative or zero amount is accepted and stored
    ''' unchanged.
    ''' </summary>
    Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
        Get
            Return Me._TransactionAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._TransactionAmount = Value
        End Set
    End Property
    
    Private _ModeOfTransactionCode As System.Nullable(Of Integer)
    Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of Integer)
        Get
            Return Me._ModeOfTransactionCode
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ModeOfTransactionCode = Value
        End Set
    End Property
    
    Private _TransactionDescriptionId As System.Nullable(Of Integer)
    Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Integer)
        Get
            Return Me._TransactionDescriptionId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._TransactionDescriptionId = Value
        End Set
    End Property
    
    Private _Remarks As String
    ''' <summary>
    ''' Accepts Nothing, an empty string or text of any length; any limit must be enforced by
    ''' whoever stores the record.
    ''' </summary>
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set(ByVal Value As String)
            Me._Remarks = Value
        End Set
    End Property
    
    Private _EnteredBy As System.Nullable(Of Integer)
    Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
        Get
            Return Me._EnteredBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._EnteredBy = Value
        End Set
    End Property
    
    Private _PassFlag As System.Nullable(Of Boolean)
    ''' <summary>
    ''' Assigning Nothing clears the flag back to its unknown state, which differs from assigning
    ''' False.
    ''' </summary>
    Public Overridable Property PassFlag() As System.Nullable(Of Boolean)
        Get
            Return Me._PassFlag
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me._PassFlag = Value
        End Set
    End Property
    
    Private _ChequeNumber As String
    ''' <summary>
    ''' Kept as a string rather than a number, so leading zeros or non-digit characters in the
    ''' cheque number survive as entered.
    ''' </summary>
    Public Overridable Property ChequeNumber() As String
        Get
            Return Me._ChequeNumber
        End Get
        Set(ByVal Value As String)
            Me._ChequeNumber = Value
        End Set
    End Property
    
    Private _ChequeDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Nothing ties this date to ChequeNumber or ChequePaidTo; each of the three cheque fields can
    ''' be set or left empty on its own.
    ''' </summary>
    Public Overridable Property ChequeDate() As System.Nullable(Of DateTime)
        Get
            Return Me._ChequeDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._ChequeDate = Value
        End Set
    End Property
    
    Private _ChequePaidTo As String
    Public Overridable Property ChequePaidTo() As String
        Get
            Return Me._ChequePaidTo
        End Get
        Set(ByVal Value As String)
            Me._ChequePaidTo = Value
        End Set
    End Property
    
    Private _OrgElementId As System.Nullable(Of Integer)
    Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
        Get
            Return Me._OrgElementId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._OrgElementId = Value
        End Set
    End Property
    
    Private _AccountHeadId As System.Nullable(Of Integer)
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
        Get
            Return Me._AccountHeadId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._AccountHeadId = Value
        End Set
    End Property
    
    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' The audit values CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are never filled in
    ''' by this class, so they hold only what a caller assigns.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CreatedBy = Value
        End Set
    End Property
    
    Private _CreatedOn As System.Nullable(Of DateTime)
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property
    
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LastModifiedBy = Value
        End Set
    End Property
    
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Setting another property does not update this timestamp, so a caller that changes the record
    ''' must set it explicitly if it is wanted.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = Value
        End Set
    End Property
    
    Private _isHostEntry As System.Nullable(Of Boolean)
    Public Overridable Property isHostEntry() As System.Nullable(Of Boolean)
        Get
            Return Me._isHostEntry
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me._isHostEntry = Value
        End Set
    End Property
    
    Private _isManyToMany As System.Nullable(Of Boolean)
    Public Overridable Property isManyToMany() As System.Nullable(Of Boolean)
        Get
            Return Me._isManyToMany
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me._isManyToMany = Value
        End Set
    End Property
    
    Private _InstrumentTypeId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Holds only a number; nothing here checks that it matches InstrumentId or refers to an
    ''' existing instrument type.
    ''' </summary>
    Public Overridable Property InstrumentTypeId() As System.Nullable(Of Integer)
        Get
            Return Me._InstrumentTypeId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._InstrumentTypeId = Value
        End Set
    End Property
    
    Private _InstrumentId As System.Nullable(Of Integer)
    Public Overridable Property InstrumentId() As System.Nullable(Of Integer)
        Get
            Return Me._InstrumentId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._InstrumentId = Value
        End Set
    End Property
    
    Private _OtherReceivableId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Like the other identifier properties it carries a bare number, with no lookup or consistency
    ''' check against any other record.
    ''' </summary>
    Public Overridable Property OtherReceivableId() As System.Nullable(Of Integer)
        Get
            Return Me._OtherReceivableId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._OtherReceivableId = Value
        End Set
    End Property
    
    #End Region 
    
End Class
End Namespace
