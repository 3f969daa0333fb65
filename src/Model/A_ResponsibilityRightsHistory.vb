Imports System

Namespace Model
''' <summary>
''' Holds one history record of a responsibility's menu rights as plain values; nothing in the class
''' validates, links or persists them, so callers keep the fields consistent.
''' </summary>
Public Class a_ResponsibilityRightsHistory
    ''' <summary>
    ''' Every field is Nullable, so a default-constructed instance returns Nothing for each value
    ''' rather than 0, False or DateTime.MinValue.
    ''' </summary>
    Private _ResponsibilityRightsHistoryId As Nullable(Of Int32)
    Private _ResponsibilityId As Nullable(Of Int32)
    Private _MenuId As Nullable(Of Int32)
    Private _IsRevoked As Nullable(Of Boolean)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifyBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
    
    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Overloaded Constructor
    ''' </summary>
    Public Sub New(ByVal responsibilityrightshistoryid As Nullable(Of Int32), ByVal responsibilityid As Nullable(Of Int32), ByVal _
        menuid As Nullable(Of Int32), ByVal isrevoked As Nullable(Of Boolean), ByVal createdby As Nullable(Of Int32), ByVal createdon _
         As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        ' Arguments are stored as given; passing Nothing leaves that field unset, and no argument
        ' is checked against another, such as CreatedOn against LastModifiedOn.
        Me._ResponsibilityRightsHistoryId = responsibilityrightshistoryid
        Me._ResponsibilityId = responsibilityid
        Me._MenuId = menuid
        Me._IsRevoked = isrevoked
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
    
    ''' <summary>
    ''' Each property is Overridable, so a derived type may change its behavior; the base versions
    ''' only read or write the matching backing field.
    ''' </summary>
    Public Overridable Property ResponsibilityRightsHistoryId() As Nullable(Of Int32)
        Get
            Return _ResponsibilityRightsHistoryId
        End Get
        Set
            _ResponsibilityRightsHistoryId = value
        End Set
    End Property
    
    Public Overridable Property ResponsibilityId() As Nullable(Of Int32)
        Get
            Return _ResponsibilityId
        End Get
        Set
            _ResponsibilityId = value
        End Set
    End Property
    
    Public Overridable Property MenuId() As Nullable(Of Int32)
        Get
            Return _MenuId
        End Get
        Set
            _MenuId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Three states are possible: True, False, or Nothing when never set; Nothing is not turned
    ''' into False here, so callers must decide what it means.
    ''' </summary>
    Public Overridable Property IsRevoked() As Nullable(Of Boolean)
        Get
            Return _IsRevoked
        End Get
        Set
            _IsRevoked = value
        End Set
    End Property
    
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = value
        End Set
    End Property
    
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set
            ' Timestamps are never filled in automatically; they hold only what a caller assigns.
            _CreatedOn = value
        End Set
    End Property
    
    Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get
        Set
            _LastModifyBy = value
        End Set
    End Property
    
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set
            ' Setting this does not change LastModifyBy, so a caller recording a change sets both.
            _LastModifiedOn = value
        End Set
    End Property
    
End Class
End Namespace
