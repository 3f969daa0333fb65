' Holds one detail row of a miscellaneous charge as a plain data object: twelve nullable fields,
' each exposed through a matching Overridable property, filled either one by one after the empty
' constructor or all at once through the full constructor. No method here reads one field to
' compute or check another.
Namespace Model

Public Class x_MiscChargesDetail


#Region "Member Variables"
    ''' <summary>
    ''' Every field is nullable, so Nothing means "not set", which is distinct from zero, False or a
    ''' default date.
    ''' </summary>
    Private _MiscChargesDetailId As Integer?
    Private _MiscChargesId As Integer?
    Private _AccountId As Integer?
    ''' <summary>
    ''' The credit, debit and total amounts are stored independently; nothing here derives Amount
    ''' from the other two or checks that they agree, so callers must keep them consistent.
    ''' </summary>
    Private _CreditAmount As Decimal?
    Private _DebitAmount As Decimal?
    Private _Amount As Decimal?
    ''' <summary>
    ''' DoPostCharge and PostedFlag are separate nullable flags that no code here links, so each can
    ''' be True, False or Nothing regardless of the other.
    ''' </summary>
    Private _DoPostCharge As Boolean?
    Private _PostedFlag As Boolean?
    ''' <summary>
    ''' The audit fields are not stamped automatically; whoever creates or updates an instance must
    ''' set them.
    ''' </summary>
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at Nothing, so a caller can fill only the properties it needs.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional in field order. Several neighbours share a type (the Integer? ids,
    ''' the three Decimal? amounts, the two Boolean? flags), so swapping two of them still compiles
    ''' and silently stores values in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal miscchargesdetailid As Integer?, ByVal miscchargesid As Integer?, ByVal accountid As Integer?, ByVal creditamount As Decimal?, ByVal debitamount As Decimal?, ByVal amount As Decimal?, ByVal dopostcharge As Boolean?, ByVal postedflag As Boolean?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)

        Me._MiscChargesDetailId = miscchargesdetailid
        Me._MiscChargesId = miscchargesid
        Me._AccountId = accountid
        Me._CreditAmount = creditamount
        Me._DebitAmount = debitamount
        Me._Amount = amount
        Me._DoPostCharge = dopostcharge
        Me._PostedFlag = postedflag
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region " Public Functions "


#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Each property is Overridable so a derived class can replace its getter or setter; the base
    ''' versions only read or write the backing field, without validation.
    ''' </summary>
    Public Overridable Property MiscChargesDetailId() As Integer?
        Get
            Return _MiscChargesDetailId
        End Get
        Set(ByVal Value As Integer?)
            _MiscChargesDetailId = Value
        End Set
    End Property

    Public Overridable Property MiscChargesId() As Integer?
        Get
            Return _MiscChargesId
        End Get
        Set(ByVal Value As Integer?)
            _MiscChargesId = Value
        End Set
    End Property

    Public Overridable Property AccountId() As Integer?
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As Integer?)
            _AccountId = Value
        End Set
    End Property

    Public Overridable Property CreditAmount() As Decimal?
        Get
            Return _CreditAmount
        End Get
        Set(ByVal Value As Decimal?)
            _CreditAmount = Value
        End Set
    End Property

    Public Overridable Property DebitAmount() As Decimal?
        Get
            Return _DebitAmount
        End Get
        Set(ByVal Value As Decimal?)
            _DebitAmount = Value
        End Set
    End Property

    Public Overridable Property Amount() As Decimal?
        Get
            Return _Amount
        End Get
        Set(ByVal Value As Decimal?)
            _Amount = Value
        End Set
    End Property

    Public Overridable Property DoPostCharge() As Boolean?
        Get
            Return _DoPostCharge
        End Get
        Set(ByVal Value As Boolean?)
            _DoPostCharge = Value
        End Set
    End Property

    Public Overridable Property PostedFlag() As Boolean?
        Get
            Return _PostedFlag
        End Get
        Set(ByVal Value As Boolean?)
            _PostedFlag = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Integer?)
            _CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Integer?)
            _LastModifiedBy = Value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class

End Namespace
