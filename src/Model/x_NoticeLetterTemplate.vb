' Holds one letter-template row as an AdEntity subclass with seven fields: an id, a template name,
' the letter format text and four audit fields. Each field sits behind an Overridable property
' tagged with AdDbColumnInfoAttribute for its column name, DbType and SQL type. The entity is
' filled either by the seven-argument constructor in field order or by the setters after the
' parameterless constructor. Getters return exactly what was stored, with no validation, so unset
' fields read as Nothing.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.AdFramework.DataAccessLayer
Imports Pelravia.AdFramework.SharedComponents

Namespace Model
    Public Class x_NoticeLetterTemplate
         Inherits AdEntity
#Region "Private Members"
    Private _NoticeLetterTemplateId As Nullable(Of Int32)
    ''' <summary>
    ''' This is a plain String rather than Nullable, because a String can already be Nothing.
    ''' </summary>
    Private _LetterTemplateName As String
    Private _LetterFormat As String
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region 

    ''' <summary>
    ''' Leaves every field at Nothing, both strings included.
    ''' </summary>
    Public Sub New()
		MyBase.New()
	End Sub

    ''' <summary>
    ''' Arguments map to fields by position. lettertemplatename and letterformat are both String, so
    ''' swapping them compiles silently and stores the name as the format. AdEntity's parameterless
    ''' constructor still runs implicitly first.
    ''' </summary>
    Public Sub New(ByVal noticelettertemplateid As Nullable(Of Int32), ByVal lettertemplatename As String, ByVal letterformat As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _NoticeLetterTemplateId = noticelettertemplateid
            _LetterTemplateName = lettertemplatename
            _LetterFormat = letterformat
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Its attribute uses the same argument pattern as NoticeChargesId in x_NoticeCharges, and no
    ''' other column in this class shares it.
    ''' </summary>
    <AdDbColumnInfoAttribute("NoticeLetterTemplateId", 0, DbType.Int32, 4, False, False, False, True, True, GetType(Int32), True, False, Nothing, True, False, Nothing, Nothing, 10, 255, GetType(SqlInt32), CoreDbType:="int")> _
Public Overridable Property NoticeLetterTemplateId() As Nullable(Of Int32)
    Get
	    Return _NoticeLetterTemplateId
    End Get
    Set(ByVal Value As Nullable(Of Int32))
	    _NoticeLetterTemplateId = Value
    End Set
    End Property

    ''' <summary>
    ''' The sixth argument here is False while LetterFormat and the audit columns pass True, the
    ''' same split seen between the first columns of x_NoticeCharges and its later ones.
    ''' </summary>
    <AdDbColumnInfoAttribute("LetterTemplateName", 0, DbType.[String], 50, False, False, False, False, False, GetType(String), False, False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(SqlString), CoreDbType:="varchar")> _
Public Overridable Property LetterTemplateName() As String
    Get
	    Return _LetterTemplateName
    End Get
    Set(ByVal Value As String)
	    _LetterTemplateName = Value
    End Set
    End Property

    ''' <summary>
    ''' The setter stores the string exactly as given, Nothing or empty included. Nothing here
    ''' compares its length with the 3000 in the attribute or with LetterTemplateName's 50.
    ''' </summary>
    <AdDbColumnInfoAttribute("LetterFormat", 0, DbType.[String], 3000, False, True, False, False, False, GetType(String), False, False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(SqlString), CoreDbType:="varchar")> _
Public Overridable Property LetterFormat() As String
    Get
	    Return _LetterFormat
    End Get
    Set(ByVal Value As String)
	    _LetterFormat = Value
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
    ''' As in x_NoticeCharges, no audit value is set automatically, and a caller that never assigns
    ''' CreatedOn leaves it as Nothing.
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
    ''' LastModifiedOn is kept independently of CreatedOn, and the setter accepts any DateTime or
    ''' Nothing.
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
