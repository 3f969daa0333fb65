' Holds one back-dated entry record as a plain data object: a transaction date, account head,
' amount, a yes/no transaction type, a description id, remarks, who passed it, and
' created/modified audit fields, each readable and writable through a matching property with no
' validation or derived values.
Namespace Model
Public Class x_BackDatedEntry
    ''' <summary>
    ''' Every value field is nullable, so an unset value (Nothing) stays distinct from a real zero,
    ''' False or default date.
    ''' </summary>
    Private _BackDatedEntryId As Integer?
    Private _TransactionDate As DateTime?
    Private _AccountHeadId As Integer?
    Private _Amount As Decimal?
    ''' <summary>
    ''' Three states are possible here: True, False and Nothing; code reading it must handle Nothing
    ''' separately from False.
    ''' </summary>
    Private _TransactionType As Boolean?
    Private _TransactionDescriptionId As Integer?
    Private _Remarks As String
    Private _PassedBy As Integer?
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?

    ''' <summary>
    ''' Leaves every field Nothing, so callers can fill the object one property at a time.
    ''' </summary>
    Public Sub New() 
    End Sub
    ''' <summary>
    ''' Copies each argument straight into its field in declaration order, with no checks, so
    ''' positional callers must keep this argument order and any Nothing passed stays unset.
    ''' </summary>
    Public Sub New(ByVal backdatedentryid As Integer?,ByVal transactiondate As DateTime?,ByVal accountheadid As Integer?,ByVal amount As Decimal?,ByVal transactiontype As Boolean?,ByVal transactiondescriptionid As Integer?,ByVal remarks As String,ByVal passedby As Integer?,ByVal createdby As Integer?,ByVal createdon As DateTime?,ByVal lastmodifiedby As Integer?,ByVal lastmodifiedon As DateTime?)
        _BackDatedEntryId = backdatedentryid
        _TransactionDate = transactiondate
        _AccountHeadId = accountheadid
        _Amount = amount
        _TransactionType = transactiontype
        _TransactionDescriptionId = transactiondescriptionid
        _Remarks = remarks
        _PassedBy = passedby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
   
    ''' <summary>
    ''' Properties are Overridable, so a subclass can change how a value is read or stored; the base
    ''' accessors only read and write the backing field.
    ''' </summary>
    Public Overridable Property BackDatedEntryId() As Integer?
        Get
            Return _BackDatedEntryId
        End Get
        Set (ByVal Value As Integer?)
            _BackDatedEntryId = Value
        End Set
    End Property
    Public Overridable Property TransactionDate() As DateTime?
        Get
            Return _TransactionDate
        End Get
        Set (ByVal Value As DateTime?)
            _TransactionDate = Value
        End Set
    End Property
    Public Overridable Property AccountHeadId() As Integer?
        Get
            Return _AccountHeadId
        End Get
        Set (ByVal Value As Integer?)
            _AccountHeadId = Value
        End Set
    End Property
    ''' <summary>
    ''' Accepts any Decimal, including zero or negative, or Nothing.
    ''' </summary>
    Public Overridable Property Amount() As Decimal?
        Get
            Return _Amount
        End Get
        Set (ByVal Value As Decimal?)
            _Amount = Value
        End Set
    End Property
    Public Overridable Property TransactionType() As Boolean?
        Get
            Return _TransactionType
        End Get
        Set (ByVal Value As Boolean?)
            _TransactionType = Value
        End Set
    End Property
    Public Overridable Property TransactionDescriptionId() As Integer?
        Get
            Return _TransactionDescriptionId
        End Get
        Set (ByVal Value As Integer?)
            _TransactionDescriptionId = Value
        End Set
    End Property
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set (ByVal Value As String)
            _Remarks = Value
        End Set
    End Property
    Public Overridable Property PassedBy() As Integer?
        Get
            Return _PassedBy
        End Get
        Set (ByVal Value As Integer?)
            _PassedBy = Value
        End Set
    End Property
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set (ByVal Value As Integer?)
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Neither the created nor the modified fields are filled automatically; they keep whatever the
    ''' caller supplies.
    ''' </summary>
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set (ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set (ByVal Value As Integer?)
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Like the other audit fields, this is not updated when other properties change.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set (ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
