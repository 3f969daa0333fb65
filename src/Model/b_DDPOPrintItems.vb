' Holds one b_DDPOPrintItems row as nullable get/set properties, which b_DDPOPrintItemsDalc fills
' from readers and reads when building SQL. What Nothing means depends on the caller: Insert
' writes NULL, while Update leaves that column out of its SET list.
Imports System

Namespace Model
Public Class b_DDPOPrintItems

#Region "Member Variables"

    ''' <summary>
    ''' Insert ignores this value and hands back the new key through its ByRef argument; Update and
    ''' Delete without criteria use it as the WHERE key.
    ''' </summary>
    Private _DDPOPrintItemId As Nullable(Of Int32)
    Private _ItemName As String
    ''' <summary>
    ''' On Update, Integer.MinValue here writes NULL, but Insert stores it as an ordinary number.
    ''' </summary>
    Private _Type As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' DateTime.MinValue becomes NULL on both Insert and Update.
    ''' </summary>
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field, so no sentinel value is converted here.
    ''' </summary>
    Public Sub New(ByVal ddpoprintitemid As Nullable(Of Int32), ByVal itemname As String, ByVal type As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _DDPOPrintItemId = ddpoprintitemid
        _ItemName = itemname
        _Type = type
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Property names must match column names exactly, because ToListOfObjects and ToDataTable map
    ''' columns by property name through reflection.
    ''' </summary>
    Public Overridable Property DDPOPrintItemId() As Nullable(Of Int32)
        Get
            Return _DDPOPrintItemId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _DDPOPrintItemId = value
        End Set
    End Property

    ''' <summary>
    ''' Update cannot clear this column, since Nothing skips it and no sentinel turns it into NULL.
    ''' </summary>
    Public Overridable Property ItemName() As String
        Get
            Return _ItemName
        End Get
        Set(ByVal value As String)
            _ItemName = value
        End Set
    End Property

    Public Overridable Property Type() As Nullable(Of Int32)
        Get
            Return _Type
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _Type = value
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
