' Holds one record that pairs an account head id and an account code type with a nullable allowed
' flag, plus a free-text tag and who/when stamps for creation and last change. Each value sits in
' a private backing field behind an Overridable property with a plain get and set. The class runs
' no validation, keeps no other state and never updates one field from another, so callers must
' keep the fields consistent.
Imports System

Namespace Model

    Public Class g_AllowDebitTransactionAccountHeads

        ''' <summary>
        ''' Leaves every backing field at Nothing, so each property reads back as Nothing until it
        ''' is set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies the nine arguments into the backing fields as given, with no checks. An argument
        ''' passed as Nothing leaves that property empty, the same as the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal allowdebittransactionaccountheadsid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountcodetype As Nullable(Of Integer), ByVal isallowed As Nullable(Of Boolean), ByVal tag As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            _AllowDebitTransactionAccountHeadsId = allowdebittransactionaccountheadsid
            _AccountHeadId = accountheadid
            _AccountCodeType = accountcodetype
            _IsAllowed = isallowed
            _Tag = tag
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
        End Sub

        Private _AllowDebitTransactionAccountHeadsId As Nullable(Of Integer)
        ''' <summary>
        ''' Like every property here, it is Overridable, so a derived class can replace the get or
        ''' set. The base versions only read or write their own field.
        ''' </summary>
        Public Overridable Property AllowDebitTransactionAccountHeadsId() As Nullable(Of Integer)
            Get
                Return _AllowDebitTransactionAccountHeadsId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AllowDebitTransactionAccountHeadsId = Value
            End Set
        End Property

        Private _AccountHeadId As Nullable(Of Integer)
        Public Overridable Property AccountHeadId() As Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property

        Private _AccountCodeType As Nullable(Of Integer)
        Public Overridable Property AccountCodeType() As Nullable(Of Integer)
            Get
                Return _AccountCodeType
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountCodeType = Value
            End Set
        End Property

        Private _IsAllowed As Nullable(Of Boolean)
        ''' <summary>
        ''' Can hold three states: True, False or Nothing. In a VB If statement a Nothing value acts
        ''' like False, so code that must tell "unset" apart from "not allowed" has to test HasValue
        ''' first.
        ''' </summary>
        Public Overridable Property IsAllowed() As Nullable(Of Boolean)
            Get
                Return _IsAllowed
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                _IsAllowed = Value
            End Set
        End Property

        Private _Tag As String
        Public Overridable Property Tag() As String
            Get
                Return _Tag
            End Get
            Set(ByVal Value As String)
                _Tag = Value
            End Set
        End Property

        Private _CreatedBy As Nullable(Of Integer)
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        Private _CreatedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Stored exactly as assigned, with no time zone conversion. Nothing here stamps the
        ''' current time, so the value stays Nothing unless a caller sets it.
        ''' </summary>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Private _LastModifyBy As Nullable(Of Integer)
        ''' <summary>
        ''' Setting this does not touch LastModifiedOn, and setting that does not touch this.
        ''' Callers must update both to keep the pair matched.
        ''' </summary>
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifyBy = Value
            End Set
        End Property

        Private _LastModifiedOn As Nullable(Of DateTime)
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

    End Class

End Namespace
