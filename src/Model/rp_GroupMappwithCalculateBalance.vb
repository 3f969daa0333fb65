Imports System
Namespace Model
''' <summary>
''' Plain data holder with one nullable backing field per property, so each value can be absent as
''' well as set. No property validates or changes what it stores.
''' </summary>
Public Class rp_GroupMappwithCalculateBalance

#Region "Variables Declaration "
Private _GroupMapbalId As Nullable(Of Int32)
Private _GroupId As Nullable(Of Int32)
Private _CalBalId As Nullable(Of Int32)
Private _IsAbsolute As Nullable(Of Boolean)
Private _CreatedOn As Nullable(Of DateTime)
Private _CreatedBy As Nullable(Of Int32)
Private _LastModifiedOn As Nullable(Of DateTime)
Private _LastModifiedBy As Nullable(Of Int32)
#End Region

#Region "Constructors"

''' <summary>
''' Leaves every field without a value.
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' Arguments are assigned by position, so callers must pass createdon before createdby and
''' lastmodifiedon before lastmodifiedby.
''' </summary>
Public Sub New(ByVal groupmapbalid As Nullable(Of Int32), ByVal groupid As Nullable(Of Int32), ByVal calbalid As Nullable(Of Int32), ByVal isabsolute As Nullable(Of Boolean), ByVal createdon As Nullable(Of DateTime), ByVal createdby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32))
        _GroupMapbalId = groupmapbalid
        _GroupId = groupid
        _CalBalId = calbalid
        _IsAbsolute = isabsolute
        _CreatedOn = createdon
        _CreatedBy = createdby
        _LastModifiedOn = lastmodifiedon
        _LastModifiedBy = lastmodifiedby
End Sub

#End Region

#Region "Public Properties"

''' <summary>
''' Properties are Overridable, so a subclass can replace getters and setters; the base versions
''' only read and write the backing field.
''' </summary>
Public Overridable Property GroupMapbalId() As Nullable(Of Int32)
    Get
        Return _GroupMapbalId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
        _GroupMapbalId = Value
    End Set
End Property
'GroupMapbalId 

Public Overridable Property GroupId() As Nullable(Of Int32)
    Get
        Return _GroupId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
        _GroupId = Value
    End Set
End Property
'GroupId 

Public Overridable Property CalBalId() As Nullable(Of Int32)
    Get
        Return _CalBalId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
        _CalBalId = Value
    End Set
End Property
'CalBalId 

Public Overridable Property IsAbsolute() As Nullable(Of Boolean)
    Get
        Return _IsAbsolute
    End Get
    Set(ByVal Value As Nullable(Of Boolean))
        _IsAbsolute = Value
    End Set
End Property
'IsAbsolute 

Public Overridable Property CreatedOn() As Nullable(Of DateTime)
    Get
        Return _CreatedOn
    End Get
    Set(ByVal Value As Nullable(Of DateTime))
        _CreatedOn = Value
    End Set
End Property
'CreatedOn 

Public Overridable Property CreatedBy() As Nullable(Of Int32)
    Get
        Return _CreatedBy
    End Get
    Set(ByVal Value As Nullable(Of Int32))
        _CreatedBy = Value
    End Set
End Property
'CreatedBy 

Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
    Get
        Return _LastModifiedOn
    End Get
    Set(ByVal Value As Nullable(Of DateTime))
        _LastModifiedOn = Value
    End Set
End Property
'LastModifiedOn 

Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
    Get
        Return _LastModifiedBy
    End Get
    Set(ByVal Value As Nullable(Of Int32))
        _LastModifiedBy = Value
    End Set
End Property
'LastModifiedBy 


#End Region

End Class
End Namespace
