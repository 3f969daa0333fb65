Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace Model

''' <summary>
''' Plain data holder for one holiday record, with no behavior beyond storing and returning values.
''' Every member except Name is a Nullable value type, so an unset value stays Nothing and is
''' distinct from 0 or DateTime.MinValue.
''' </summary>
Public Class b_Holiday

    Private _HolidayId As System.Nullable(Of Integer)
    Private _HolidayDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' String is a reference type, so Name can be Nothing as well as empty.
    ''' </summary>
    Private _Name As String
    Private _Type As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _OrgElementId As System.Nullable(Of Integer)

    #Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing; callers then fill the record through the properties one at a
    ''' time.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and several share the type Integer?, so swapping createdby and
    ''' lastmodifiedby, or type and orgelementid, still compiles and silently stores the wrong
    ''' values. Nothing is checked, and Nothing arguments are stored unchanged.
    ''' </summary>
    Public Sub New(ByVal holidayid As System.Nullable(Of Integer), ByVal holidaydate As System.Nullable(Of DateTime), ByVal name As String, ByVal type As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Integer))
        _HolidayId = holidayid
        _HolidayDate = holidaydate
        _Name = name
        _Type = type
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _OrgElementId = orgelementid
    End Sub
    #End Region

    #Region "Properties"

    ''' <summary>
    ''' Each property is Overridable, so a derived class can replace its getter or setter. The base
    ''' versions only read and write the backing field, with no validation or change tracking.
    ''' </summary>
    Public Overridable Property HolidayId() As System.Nullable(Of Integer)
        Get
            Return _HolidayId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _HolidayId = value
        End Set
    End Property

    Public Overridable Property HolidayDate() As System.Nullable(Of DateTime)
        Get
            Return _HolidayDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _HolidayDate = value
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

    ''' <summary>
    ''' Only the shown code sets or reads this number, and it gives the values no meaning and checks
    ''' no range.
    ''' </summary>
    Public Overridable Property Type() As System.Nullable(Of Integer)
        Get
            Return _Type
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Type = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Neither constructor fills the audit timestamps automatically; whoever builds or updates the
    ''' record must set CreatedOn and LastModifiedOn.
    ''' </summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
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

    ''' <summary>
    ''' Setting this property only replaces the stored value; nothing here relates it to the other
    ''' fields.
    ''' </summary>
    Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OrgElementId = value
        End Set
    End Property

    #End Region

End Class
End Namespace
