' Holds one row of b_AccountNumberMapping as eight nullable fields, each exposed through an
' Overridable property with no checks. Nothing means "no value": b_AccountNumberMappingDalc skips
' such properties in Update, writes them as NULL in Insert, and leaves them as Nothing when a
' column reads as DBNull.
Option Strict On
Imports System

Namespace Model
Public Class b_AccountNumberMapping
''' <summary>
''' Every field, including the key, is nullable, so a new object starts with all fields unset.
''' </summary>
Private _AccountNumberMappingId As System.Nullable(Of Int32)
Private _AccountHeadId As System.Nullable(Of Int32)
Private _AccountNumber As System.Nullable(Of Int32)
Private _OrgElementId As System.Nullable(Of Int32)
Private _CreatedBy As System.Nullable(Of Int32)
Private _CreatedOn As System.Nullable(Of DateTime)
Private _LastModifiedBy As System.Nullable(Of Int32)
Private _LastModifiedOn As System.Nullable(Of DateTime)

''' <summary>
''' This constructor leaves every field as Nothing; BuildList and ToListOfObjects create objects
''' this way and then fill only the non-null columns.
''' </summary>
Public Sub New()
End Sub

''' <summary>
'''  Initializes a new instance of the b_AccountNumberMapping class.
''' </summary>
Public Sub New(
ByVal accountnumbermappingid As System.Nullable(Of Int32),
ByVal accountheadid As System.Nullable(Of Int32),
ByVal accountnumber As System.Nullable(Of Int32),
ByVal orgelementid As System.Nullable(Of Int32),
ByVal createdby As System.Nullable(Of Int32),
ByVal createdon As System.Nullable(Of DateTime),
ByVal lastmodifiedby As System.Nullable(Of Int32),
ByVal lastmodifiedon As System.Nullable(Of DateTime))
    _AccountNumberMappingId = accountnumbermappingid
    _AccountHeadId = accountheadid
    _AccountNumber = accountnumber
    _OrgElementId = orgelementid
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
End Sub


''' <summary>
''' Update and Delete use this key when no criteria is given. Insert never sends it, because the new
''' value comes back from the database.
''' </summary>
Public Overridable Property AccountNumberMappingId() As System.Nullable(Of Int32)
    Get
        Return _AccountNumberMappingId
    End Get
    Set(value As System.Nullable(Of Int32))
        _AccountNumberMappingId = value
    End Set
End Property

Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
    Get
        Return _AccountHeadId
    End Get
    Set(value As System.Nullable(Of Int32))
        _AccountHeadId = value
    End Set
End Property

Public Overridable Property AccountNumber() As System.Nullable(Of Int32)
    Get
        Return _AccountNumber
    End Get
    Set(value As System.Nullable(Of Int32))
        _AccountNumber = value
    End Set
End Property

Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
    Get
        Return _OrgElementId
    End Get
    Set(value As System.Nullable(Of Int32))
        _OrgElementId = value
    End Set
End Property

Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
    Get
        Return _CreatedBy
    End Get
    Set(value As System.Nullable(Of Int32))
        _CreatedBy = value
    End Set
End Property

Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
    Get
        Return _CreatedOn
    End Get
    Set(value As System.Nullable(Of DateTime))
        _CreatedOn = value
    End Set
End Property

Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
    Get
        Return _LastModifiedBy
    End Get
    Set(value As System.Nullable(Of Int32))
        _LastModifiedBy = value
    End Set
End Property

Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
    Get
        Return _LastModifiedOn
    End Get
    Set(value As System.Nullable(Of DateTime))
        _LastModifiedOn = value
    End Set
End Property

End Class
End Namespace
