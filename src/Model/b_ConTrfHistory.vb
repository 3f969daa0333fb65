' Holds one record's values as nullable fields, each exposed through a property that reads and
' writes its backing field directly. An instance is filled either by the parameterless constructor
' followed by property sets, or all at once by the thirteen-argument constructor, whose parameters
' map one to one, in declaration order, onto the fields. No member checks or relates values to
' each other, so any combination of dates, ids and flags is stored exactly as given.
Imports System
Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql

Namespace Model

Public Class b_ConTrfHistory
    Inherits AdEntity

#Region "Fields"

    ''' <summary>
    ''' Each value-type field is Nullable, so Nothing means "not set" and stays distinct from 0,
    ''' False or DateTime.MinValue; for example, an unset ClientId reads back with HasValue False
    ''' rather than as 0.
    ''' </summary>
    Private _ConTrfHistoryId As Nullable(Of Int32)
    Private _ClientId As Nullable(Of Int32)
    Private _ParentClientId As Nullable(Of Int32)
    Private _FromDate As Nullable(Of DateTime)
    Private _ToDate As Nullable(Of DateTime)
    Private _RelivingDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Remarks is a plain String, so its unset state is Nothing, which is not the same as an empty
    ''' string.
    ''' </summary>
    Private _Remarks As String
    Private _JoiningDate As Nullable(Of DateTime)
    ''' <summary>
    ''' IsLock has three states: True, False, or Nothing when no value has been assigned.
    ''' </summary>
    Private _IsLock As Nullable(Of Boolean)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _CreatedBy As Nullable(Of Int32)
    Private _LastModifyOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at Nothing; callers fill in values afterwards through the properties.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Arguments are positional, so callers must pass them in exactly this order; swapping two
    ''' same-typed arguments such as fromdate and todate compiles and silently stores them in each
    ''' other's fields.
    ''' </summary>
    Public Sub New( _
        ByVal contrfhistoryid As Nullable(Of Int32), _
        ByVal clientid As Nullable(Of Int32), _
        ByVal parentclientid As Nullable(Of Int32), _
        ByVal fromdate As Nullable(Of DateTime), _
        ByVal todate As Nullable(Of DateTime), _
        ByVal relivingdate As Nullable(Of DateTime), _
        ByVal remarks As String, _
        ByVal joiningdate As Nullable(Of DateTime), _
        ByVal islock As Nullable(Of Boolean), _
        ByVal createdon As Nullable(Of DateTime), _
        ByVal createdby As Nullable(Of Int32), _
        ByVal lastmodifyon As Nullable(Of DateTime), _
        ByVal lastmodifiedby As Nullable(Of Int32) _
      )
        ' The base constructor runs first, so the field assignments below happen after any setup
        ' it does.
        MyBase.New()

        _ConTrfHistoryId = contrfhistoryid
        _ClientId = clientid
        _ParentClientId = parentclientid
        _FromDate = fromdate
        _ToDate = todate
        _RelivingDate = relivingdate
        _Remarks = remarks
        _JoiningDate = joiningdate
        _IsLock = islock
        _CreatedOn = createdon
        _CreatedBy = createdby
        _LastModifyOn = lastmodifyon
        _LastModifiedBy = lastmodifiedby

    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Every property is Overridable, so a derived class can replace the getter or setter; in this
    ''' class each setter stores the value unchanged, with no range or null check.
    ''' </summary>
    Public Overridable Property ConTrfHistoryId() As Nullable(Of Int32)
        Get
            Return _ConTrfHistoryId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ConTrfHistoryId = value
        End Set
    End Property

    Public Overridable Property ClientId() As Nullable(Of Int32)
        Get
            Return _ClientId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ClientId = value
        End Set
    End Property

    Public Overridable Property ParentClientId() As Nullable(Of Int32)
        Get
            Return _ParentClientId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ParentClientId = value
        End Set
    End Property

    Public Overridable Property FromDate() As Nullable(Of DateTime)
        Get
            Return _FromDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _FromDate = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing ties ToDate to FromDate here, so a ToDate earlier than FromDate is accepted and kept
    ''' as is.
    ''' </summary>
    Public Overridable Property ToDate() As Nullable(Of DateTime)
        Get
            Return _ToDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ToDate = value
        End Set
    End Property

    Public Overridable Property RelivingDate() As Nullable(Of DateTime)
        Get
            Return _RelivingDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _RelivingDate = value
        End Set
    End Property

    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    Public Overridable Property JoiningDate() As Nullable(Of DateTime)
        Get
            Return _JoiningDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _JoiningDate = value
        End Set
    End Property

    ''' <summary>
    ''' Callers should test HasValue or use GetValueOrDefault, since reading .Value on an unset
    ''' IsLock throws InvalidOperationException.
    ''' </summary>
    Public Overridable Property IsLock() As Nullable(Of Boolean)
        Get
            Return _IsLock
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsLock = value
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

    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property LastModifyOn() As Nullable(Of DateTime)
        Get
            Return _LastModifyOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifyOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy and LastModifyOn are independent fields, so setting one does not update the
    ''' other.
    ''' </summary>
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

#End Region

End Class

End Namespace
