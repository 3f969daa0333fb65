Imports System

Namespace Model

''' <summary>
''' There are no comments for g_AbnormalBalance in the schema.
''' </summary>
Public Class g_AbnormalBalance
    Private _AbnormalBalanceId As Int32?
    Private _OrgElementId As Int32?
    Private _AccountHeadId As Int32?
    Private _AsOnDate As DateTime?
    Private _AbnormalBalance As Decimal?
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifyBy As Int32?
    Private _LastModifiedOn As DateTime?

    Public Sub New()

    End Sub

    Public Sub New(ByVal abnormalbalanceid As Int32?, ByVal orgelementid As Int32?, ByVal accountheadid As Int32?, ByVal asondate As DateTime?, ByVal abnormalbalance As Decimal?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifyby As Int32?, ByVal lastmodifiedon As DateTime?)
        Me._AbnormalBalanceId = abnormalbalanceid
        Me._OrgElementId = orgelementid
        Me._AccountHeadId = accountheadid
        Me._AsOnDate = asondate
        Me._AbnormalBalance = abnormalbalance
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' There are no comments for AbnormalBalanceId in the schema.
    ''' </summary>
    Public Overridable Property AbnormalBalanceId() As Int32?
        Get
            Return Me._AbnormalBalanceId
        End Get
        Set(ByVal value As Int32?)
            Me._AbnormalBalanceId = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for OrgElementId in the schema.
    ''' </summary>
    Public Overridable Property OrgElementId() As Int32?
        Get
            Return Me._OrgElementId
        End Get
        Set(ByVal value As Int32?)
            Me._OrgElementId = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for AccountHeadId in the schema.
    ''' </summary>
    Public Overridable Property AccountHeadId() As Int32?
        Get
            Return Me._AccountHeadId
        End Get
        Set(ByVal value As Int32?)
            Me._AccountHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for AsOnDate in the schema.
    ''' </summary>
    Public Overridable Property AsOnDate() As DateTime?
        Get
            Return Me._AsOnDate
        End Get
        Set(ByVal value As DateTime?)
            Me._AsOnDate = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for AbnormalBalance in the schema.
    ''' </summary>
    Public Overridable Property AbnormalBalance() As Decimal?
        Get
            Return Me._AbnormalBalance
        End Get
        Set(ByVal value As Decimal?)
            Me._AbnormalBalance = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for CreatedBy in the schema.
    ''' </summary>
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Int32?)
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for CreatedOn in the schema.
    ''' </summary>
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for LastModifyBy in the schema.
    ''' </summary>
    Public Overridable Property LastModifyBy() As Int32?
        Get
            Return Me._LastModifyBy
        End Get
        Set(ByVal value As Int32?)
            Me._LastModifyBy = value
        End Set
    End Property

    ''' <summary>
    ''' There are no comments for LastModifiedOn in the schema.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
