Option Strict On
Option Explicit On

Imports System

Namespace Model
''' <summary>
''' Holds one b_PmiEdlDetail row, with one property per table column. Every value can be Nothing,
''' and b_PmiEdlDetailDalc reads Nothing as "not set". Update leaves such columns out, Insert writes
''' NULL, and BuildList leaves a property at Nothing when its column is NULL.
''' </summary>
Public Class b_PmiEdlDetail
    Inherits AdEntity

#Region "Constructor"
    ''' <summary>
    ''' Leaves every property at Nothing. BuildList and ToListOfObjects create objects this way and
    ''' then fill only the columns that hold values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Assigns the backing fields directly, so an Overridable setter in a derived class is not
    ''' called during construction.
    ''' </summary>
    Public Sub New(ByVal pmiedldetailid As System.Nullable(Of Int32), ByVal clientid As System.Nullable(Of Int32), ByVal clienttype As System.Nullable(Of Int32), ByVal code As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _PmiEdlDetailId = pmiedldetailid
        _ClientId = clientid
        _ClientType = clienttype
        _Code = code
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region 'Constructor

#Region "Public Properties"
    ''' <summary>
    ''' The table key. Update and Delete read it when no criteria are given, and Insert never sends
    ''' it because the database creates it.
    ''' </summary>
    Private _PmiEdlDetailId As System.Nullable(Of Int32)
    Public Overridable Property PmiEdlDetailId() As System.Nullable(Of Int32)
        Get
            Return _PmiEdlDetailId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _PmiEdlDetailId = value
        End Set
    End Property
    Private _ClientId As System.Nullable(Of Int32)
    Public Overridable Property ClientId() As System.Nullable(Of Int32)
        Get
            Return _ClientId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ClientId = value
        End Set
    End Property
    Private _ClientType As System.Nullable(Of Int32)
    Public Overridable Property ClientType() As System.Nullable(Of Int32)
        Get
            Return _ClientType
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ClientType = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other properties, Code is a reference type, so Nothing rather than HasValue marks
    ''' it as unset.
    ''' </summary>
    Private _Code As String
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    Private _CreatedBy As System.Nullable(Of Int32)
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedOn As System.Nullable(Of DateTime)
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
#End Region 'Public Properties

End Class
End Namespace
