' Holds one batch transaction template record as a plain data object derived from AdEntity, with
' no behaviour beyond storing and returning values. Each value sits in a private backing field
' behind an Overridable property, and all of them are nullable, so a missing value reads as
' Nothing rather than as zero or a default date. The values can be set field by field after the
' parameterless constructor runs, or all at once through the full constructor. No checks or
' conversions are applied anywhere.
Namespace Model

Public Class x_BatchTransactionTemplate
    Inherits AdEntity

#Region "Factory Constructors"
    ''' <summary>
    ''' create an instance of x_BatchTransactionTemplate class.
    ''' </summary>
    Public Sub New()
        ' Leaves every field as Nothing, so callers set only the properties they need and the rest
        ' stays unset.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' create an instance of x_BatchTransactionTemplate class.
    ''' </summary>
    Public Sub New(ByVal batchtransactiontemplateid As Integer?, ByVal batchtemplateid As Integer?, ByVal accountid As Integer?, ByVal accountheadid As Integer?, ByVal transactiontype As Integer?, ByVal transactionamount As Decimal?, ByVal modeoftransactioncode As Integer?, ByVal transactiondescriptionid As Integer?, ByVal orgelementid As Integer?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?, ByVal ishostentry As Boolean?, ByVal remarks As String)
        ' Arguments are positional and many share the type Integer?, so swapping two IDs compiles
        ' without error. Values go straight into the backing fields rather than through the
        ' properties, so an override of a setter in a derived class does not run during
        ' construction.
        MyBase.New()
        _BatchTransactionTemplateId = batchtransactiontemplateid
        _BatchTemplateId = batchtemplateid
        _AccountId = accountid
        _AccountHeadId = accountheadid
        _TransactionType = transactiontype
        _TransactionAmount = transactionamount
        _ModeOfTransactionCode = modeoftransactioncode
        _TransactionDescriptionId = transactiondescriptionid
        _OrgElementId = orgelementid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _isHostEntry = ishostentry
        _Remarks = remarks
    End Sub
#End Region



    ''' <summary>
    ''' Each Overridable property below can be replaced in a derived class. Code that reads the
    ''' property sees the override, but code that touches the backing field directly does not.
    ''' </summary>
    Private _BatchTransactionTemplateId As Integer?
    Public Overridable Property BatchTransactionTemplateId() As Integer?
        Get
            Return _BatchTransactionTemplateId
        End Get

        Set(ByVal value As Integer?)
            _BatchTransactionTemplateId = value
        End Set
    End Property

    Private _BatchTemplateId As Integer?
    Public Overridable Property BatchTemplateId() As Integer?
        Get
            Return _BatchTemplateId
        End Get

        Set(ByVal value As Integer?)
            _BatchTemplateId = value
        End Set
    End Property

    Private _AccountId As Integer?
    Public Overridable Property AccountId() As Integer?
        Get
            Return _AccountId
        End Get

        Set(ByVal value As Integer?)
            _AccountId = value
        End Set
    End Property

    Private _AccountHeadId As Integer?
    Public Overridable Property AccountHeadId() As Integer?
        Get
            Return _AccountHeadId
        End Get

        Set(ByVal value As Integer?)
            _AccountHeadId = value
        End Set
    End Property

    Private _TransactionType As Integer?
    Public Overridable Property TransactionType() As Integer?
        Get
            Return _TransactionType
        End Get

        Set(ByVal value As Integer?)
            _TransactionType = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable so an unset amount stays distinct from a zero amount. Arithmetic with Nothing gives
    ''' Nothing in Visual Basic, so callers should check HasValue before summing.
    ''' </summary>
    Private _TransactionAmount As Decimal?
    Public Overridable Property TransactionAmount() As Decimal?
        Get
            Return _TransactionAmount
        End Get

        Set(ByVal value As Decimal?)
            _TransactionAmount = value
        End Set
    End Property

    Private _ModeOfTransactionCode As Integer?
    Public Overridable Property ModeOfTransactionCode() As Integer?
        Get
            Return _ModeOfTransactionCode
        End Get

        Set(ByVal value As Integer?)
            _ModeOfTransactionCode = value
        End Set
    End Property

    Private _TransactionDescriptionId As Integer?
    Public Overridable Property TransactionDescriptionId() As Integer?
        Get
            Return _TransactionDescriptionId
        End Get

        Set(ByVal value As Integer?)
            _TransactionDescriptionId = value
        End Set
    End Property

    Private _OrgElementId As Integer?
    Public Overridable Property OrgElementId() As Integer?
        Get
            Return _OrgElementId
        End Get

        Set(ByVal value As Integer?)
            _OrgElementId = value
        End Set
    End Property

    Private _CreatedBy As Integer?
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get

        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the DateTime exactly as given, with no change to its Kind and no check on
    ''' its range.
    ''' </summary>
    Private _CreatedOn As DateTime?
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get

        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Integer?
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get

        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As DateTime?
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get

        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

    Private _isHostEntry As Boolean?
    ''' <summary>
    ''' This is tri-state: True, False or Nothing. In a Visual Basic If test, Nothing behaves like
    ''' False, so an unset flag cannot be told apart from False unless HasValue is checked.
    ''' </summary>
    Public Overridable Property isHostEntry() As Boolean?
        Get
            Return _isHostEntry
        End Get

        Set(ByVal value As Boolean?)
            _isHostEntry = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only reference-typed field. Nothing and an empty string are both possible and
    ''' are kept as they were set, with no trimming and no length limit.
    ''' </summary>
    Private _Remarks As String
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get

        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

End Class
End Namespace
