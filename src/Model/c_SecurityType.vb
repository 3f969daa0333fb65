Option Strict Off
Imports System

Namespace Model
''' <summary>
''' Holds one c_SecurityType row. A Nothing property has meaning to the data access class: Update
''' leaves that column unchanged, while Insert stores NULL.
''' </summary>
Public Class c_SecurityType

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assigns all seven fields directly, including the key, with no checks.
    ''' </summary>
    Public Sub New(ByVal securitytypeid As System.Nullable(Of Int32), ByVal code As String, ByVal name As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
        Me._SecurityTypeId = securitytypeid
        Me._Code = code
        Me._Name = name
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#Region " Public Properties "

    ''' <summary>
    ''' The key is Nullable, so a new entity can exist before Insert reports its identity. Update
    ''' and Delete bind it when no criteria is given.
    ''' </summary>
    Private _SecurityTypeId As System.Nullable(Of Int32)
    Public Overridable Property SecurityTypeId() As System.Nullable(Of Int32)
        Get
            Return Me._SecurityTypeId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._SecurityTypeId = Value
        End Set
    End Property

    Private _Code As String
    Public Overridable Property Code() As String
        Get
            Return Me._Code
        End Get
        Set(ByVal Value As String)
            Me._Code = Value
        End Set
    End Property

    Private _Name As String
    Public Overridable Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Integer.MinValue here makes Update write NULL, while Insert stores the value as
    ''' given.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' DateTime.MinValue here is stored as NULL by both Insert and Update.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of System.DateTime)
    Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            Me._CreatedOn = Value
        End Set
    End Property

    Private _LastModifiedBy As System.Nullable(Of Int32)
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' BuildList leaves this as Nothing when the stored column is NULL.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of System.DateTime)
    Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            Me._LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
