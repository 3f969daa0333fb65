Imports System

Imports AdEntityComponent

Namespace Model
''' <summary>
''' b_Industry is a b_Industry Entity.....................
''' </summary>
Public Class b_Industry
    Inherits AdEntity

#Region "b_Industry Constructors"

    ''' <summary>
    ''' Leaves every field unset, so each Nullable property starts without a value and each String
    ''' property as Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The arguments go straight into the backing fields, so an override of any Overridable setter
    ''' in a derived class is not run by this constructor.
    ''' </summary>
    Public Sub New(ByVal industryid As System.Nullable(Of Int32), ByVal industrycode As String, ByVal name As String, ByVal industrysize As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

        _IndustryId = industryid

        _IndustryCode = industrycode

        _Name = name

        _IndustrySize = industrysize

        _CreatedBy = createdby

        _CreatedOn = createdon

        _LastModifyBy = lastmodifyby

        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region "b_Industry Properties"

    ''' <summary>
    ''' The fields keep values exactly as they are assigned; no property validates, trims or
    ''' converts its input.
    ''' </summary>
    Private _IndustryId As System.Nullable(Of Int32)
    Private _IndustryCode As String
    Private _Name As String
    Private _IndustrySize As String
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifyBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Each property is Overridable and only passes its field through, so a derived class can step
    ''' into reads or writes without any change to callers.
    ''' </summary>
    Public Overridable Property IndustryId() As System.Nullable(Of Int32)
        Get
            Return _IndustryId
        End Get

        Set(ByVal value As System.Nullable(Of Int32))
            _IndustryId = value
        End Set
    End Property

    Public Overridable Property IndustryCode() As String
        Get
            Return _IndustryCode
        End Get

        Set(ByVal value As String)
            _IndustryCode = value
        End Set
    End Property

    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get

        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Public Overridable Property IndustrySize() As String
        Get
            Return _IndustrySize
        End Get

        Set(ByVal value As String)
            _IndustrySize = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get

        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get

        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The name is LastModifyBy, not LastModifiedBy, so any mapping by property name has to use
    ''' this exact spelling.
    ''' </summary>
    Public Overridable Property LastModifyBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get

        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifyBy = value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get

        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
