' Holds one row of notice-charge data as an AdEntity subclass with twelve nullable fields, each
' exposed through an Overridable property whose AdDbColumnInfoAttribute records its column name,
' DbType, SQL type and CoreDbType string. Values come in one of two ways: through the
' twelve-argument constructor in the fields' declaration order, or one at a time through the
' setters after the parameterless constructor. No member validates, converts or derives anything.
' Each getter returns exactly what was last stored, so a field never assigned reads as Nothing.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.AdFramework.DataAccessLayer
Imports Pelravia.AdFramework.SharedComponents

Namespace Model
    ''' <summary>
    ''' Adds only storage and column metadata; any shared entity behaviour comes from AdEntity.
    ''' </summary>
    Public Class x_NoticeCharges
         Inherits AdEntity
#Region "Private Members"
    ''' <summary>
    ''' Nullable(Of ...) lets each column hold no value at all, so an unset id or date stays
    ''' distinguishable from 0 or DateTime.MinValue.
    ''' </summary>
    Private _NoticeChargesId As Nullable(Of Int32)
    Private _AccountHeadId As Nullable(Of Int32)
    Private _OverdueDate As Nullable(Of DateTime)
    Private _NoticeType As Nullable(Of Int32)
    Private _ContraAccountHeadId As Nullable(Of Int32)
    Private _ChargeAmount As Nullable(Of Decimal)
    Private _EnteredBy As Nullable(Of Int32)
    Private _PassedBy As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region 

    ''' <summary>
    ''' Leaves all twelve fields at Nothing until callers assign them through the properties.
    ''' </summary>
    Public Sub New()
		MyBase.New()
	End Sub

    ''' <summary>
    ''' Arguments are matched to fields by position. Nine of them are Nullable(Of Int32), so
    ''' swapping enteredby and passedby, for example, still compiles but stores each in the other's
    ''' column. With no explicit MyBase.New call, VB still runs AdEntity's parameterless constructor
    ''' before these assignments.
    ''' </summary>
    Public Sub New(ByVal noticechargesid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal overduedate As Nullable(Of DateTime), ByVal noticetype As Nullable(Of Int32), ByVal contraaccountheadid As Nullable(Of Int32), ByVal chargeamount As Nullable(Of Decimal), ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _NoticeChargesId = noticechargesid
            _AccountHeadId = accountheadid
            _OverdueDate = overduedate
            _NoticeType = noticetype
            _ContraAccountHeadId = contraaccountheadid
            _ChargeAmount = chargeamount
            _EnteredBy = enteredby
            _PassedBy = passedby
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Among this class's columns, only this attribute passes True in the flags right after the
    ''' size and in the eleventh and fourteenth positions. Keep that pattern if the column is
    ''' renamed or copied.
    ''' </summary>
    <AdDbColumnInfoAttribute("NoticeChargesId", 0, DbType.Int32, 4, False, False, False, True, True, GetType(Int32), True, False, Nothing, True, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property NoticeChargesId() As Nullable(Of Int32)
    Get
	    Return _NoticeChargesId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _NoticeChargesId = Value
    End Set
    End Property

    ''' <summary>
    ''' This is the only attribute here that names another column and type, AccountHeadId on
    ''' g_AccountHead, together with the True flag just before them.
    ''' </summary>
    <AdDbColumnInfoAttribute("AccountHeadId", 0, DbType.Int32, 4, False, False, False, False, False, GetType(Int32), False, False, Nothing, False, True, "AccountHeadId", "g_AccountHead", 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountHeadId() As Nullable(Of Int32)
    Get
	    Return _AccountHeadId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _AccountHeadId = Value
    End Set
    End Property

    ''' <summary>
    ''' NoticeChargesId, AccountHeadId and this column pass False as the sixth attribute argument,
    ''' while every later column passes True.
    ''' </summary>
    <AdDbColumnInfoAttribute("OverdueDate", 0, DbType.DateTime, 8, False, False, False, False, False, GetType(DateTime), False, False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property OverdueDate() As Nullable(Of DateTime)
    Get
	    Return _OverdueDate
    End Get
    Set(ByVal Value As Nullable(Of DateTime))
	    _OverdueDate = Value
    End Set
    End Property

    <AdDbColumnInfoAttribute("NoticeType", 0, DbType.Int32, 4, False, True, False, False, False, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property NoticeType() As Nullable(Of Int32)
    Get
	    Return _NoticeType
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _NoticeType = Value
    End Set
    End Property

    <AdDbColumnInfoAttribute("ContraAccountHeadId", 0, DbType.Int32, 4, False, True, False, False, False, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property ContraAccountHeadId() As Nullable(Of Int32)
    Get
	    Return _ContraAccountHeadId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _ContraAccountHeadId = Value
    End Set
    End Property

    ''' <summary>
    ''' Held as Decimal but described as SqlMoney with CoreDbType money. The setter keeps the full
    ''' Decimal value, and nothing here rounds it to fit the money column.
    ''' </summary>
    <AdDbColumnInfoAttribute("ChargeAmount", 0, DbType.Decimal, 8, False, True, False, False, False, GetType(Decimal), False, False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(SqlMoney), CoreDbType:="money")> _
Public Overridable Property ChargeAmount() As Nullable(Of Decimal)
    Get
	    Return _ChargeAmount
    End Get
    Set(ByVal Value As Nullable(Of Decimal))
	    _ChargeAmount = Value
    End Set
    End Property

    ''' <summary>
    ''' Like PassedBy, this is a bare Int32 id with no check that it refers to any existing record.
    ''' </summary>
    <AdDbColumnInfoAttribute("EnteredBy", 0, DbType.Int32, 4, False, True, False, False, False, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property EnteredBy() As Nullable(Of Int32)
    Get
	    Return _EnteredBy
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _EnteredBy = Value
    End Set
    End Property

    <AdDbColumnInfoAttribute("PassedBy", 0, DbType.Int32, 4, False, True, False, False, False, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property PassedBy() As Nullable(Of Int32)
    Get
	    Return _PassedBy
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _PassedBy = Value
    End Set
    End Property

    <AdDbColumnInfoAttribute("CreatedBy", 0, DbType.Int32, 4, False, True, False, False, False, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Nullable(Of Int32)
    Get
	    Return _CreatedBy
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _CreatedBy = Value
    End Set
    End Property

    ''' <summary>
    ''' This class never stamps CreatedOn or CreatedBy itself, so whatever the caller sets,
    ''' including Nothing, is what the getter returns.
    ''' </summary>
    <AdDbColumnInfoAttribute("CreatedOn", 0, DbType.DateTime, 8, False, True, False, False, False, GetType(DateTime), False, False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
    Get
	    Return _CreatedOn
    End Get
    Set(ByVal Value As Nullable(Of DateTime))
	    _CreatedOn = Value
    End Set
    End Property

    <AdDbColumnInfoAttribute("LastModifiedBy", 0, DbType.Int32, 4, False, True, False, False, False, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
    Get
	    Return _LastModifiedBy
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _LastModifiedBy = Value
    End Set
    End Property

    ''' <summary>
    ''' Nothing ties LastModifiedOn to CreatedOn, so a value earlier than CreatedOn is stored
    ''' unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute("LastModifiedOn", 0, DbType.DateTime, 8, False, True, False, False, False, GetType(DateTime), False, False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
    Get
	    Return _LastModifiedOn
    End Get
    Set(ByVal Value As Nullable(Of DateTime))
	    _LastModifiedOn = Value
    End Set
    End Property


#End Region

End Class
End Namespace
