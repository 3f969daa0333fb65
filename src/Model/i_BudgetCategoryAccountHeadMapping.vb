' Holds one row that links a budget category to an account head, with a note number and audit
' columns, as a plain data object. It has eight nullable fields behind Overridable properties
' tagged with AdDbColumnInfo attributes. It is filled through the full constructor or through
' setters after the parameterless one, and nothing in it validates or computes values.
' BudgetCategoryid is the only property whose attribute names "BudgetCategoryId" and
' "i_BudgetCategory", matching the key property and the class in i_BudgetCategory. The audit
' editor field is called LastModifiedBy here but LastModifyBy in i_BudgetCategory.
Imports Microsoft.VisualBasic
Imports System
Imports AdDataAccessComponent

Namespace Model
Public Class i_BudgetCategoryAccountHeadMapping
#Region "Variables Declaration"
    ''' <summary>
    ''' Each field is Nullable, so an object made with the parameterless constructor holds no value
    ''' for any column until its setters are called.
    ''' </summary>
    Private _BudgetCategoryAccountHeadMappingId As Nullable(Of Int32)
    Private _BudgetCategoryid As Nullable(Of Int32)
    Private _AccountHeadId As Nullable(Of Int32)
    Private _NoteNo As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Leaves all eight fields empty for filling through the properties.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Stores each argument as given, with no checks. Six of the parameters are Nullable(Of Int32),
    ''' so swapping, say, accountheadid and noteno still compiles and stores the wrong values.
    ''' </summary>
    Public Sub New(ByVal budgetcategoryaccountheadmappingid As Nullable(Of Int32), ByVal budgetcategoryid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal noteno As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _BudgetCategoryAccountHeadMappingId = budgetcategoryaccountheadmappingid
        _BudgetCategoryid = budgetcategoryid
        _AccountHeadId = accountheadid
        _NoteNo = noteno
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region
#Region "Public Properties"
    ''' <summary>
    ''' Uses the same argument pattern as the BudgetCategoryId attribute in i_BudgetCategory: True
    ''' in the ninth, tenth, thirteenth and sixteenth places.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "BudgetCategoryAccountHeadMappingId", 0, 4, False, False, False, True, True, Nothing, GetType(Int32), True, False, Nothing, True, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property BudgetCategoryAccountHeadMappingId() As Nullable(Of Int32)
        Get
            Return _BudgetCategoryAccountHeadMappingId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _BudgetCategoryAccountHeadMappingId = Value
        End Set
    End Property
    ''' <summary>
    ''' This attribute alone passes True as the seventeenth argument and then the strings
    ''' "BudgetCategoryId" and "i_BudgetCategory". It ties this value to the BudgetCategoryId
    ''' property of i_BudgetCategory, so a value stored here is meant to be one of those ids.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "BudgetCategoryid", 0, 4, False, False, False, False, False, Nothing, GetType(Int32), False, False, Nothing, False, True, "BudgetCategoryId", "i_BudgetCategory", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property BudgetCategoryid() As Nullable(Of Int32)
        Get
            Return _BudgetCategoryid
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _BudgetCategoryid = Value
        End Set
    End Property
    ''' <summary>
    ''' The eighth argument is False, as for BudgetCategoryid, while NoteNo and the audit columns
    ''' pass True. Unlike BudgetCategoryid, this attribute names no other class.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "AccountHeadId", 0, 4, False, False, False, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AccountHeadId = Value
        End Set
    End Property
    ''' <summary>
    ''' NoteNo is an int column whose attribute passes True as its eighth argument, so it is not
    ''' grouped with the two id columns above.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "NoteNo", 0, 4, False, False, True, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property NoteNo() As Nullable(Of Int32)
        Get
            Return _NoteNo
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _NoteNo = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType.Int32, "", "CreatedBy", 0, 4, False, False, True, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' The fourteenth and fifteenth arguments are True and 0 here. LastModifiedOn below and
    ''' CreatedOn in i_BudgetCategory pass False and Nothing, so the two CreatedOn attributes are
    ''' not interchangeable.
    ''' </summary>
    <AdDbColumnInfo(DbType.DateTime, "", "CreatedOn", 0, 8, False, False, True, False, False, Nothing, GetType(DateTime), False, True, 0, False, False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType.Int32, "", "LastModifiedBy", 0, 4, False, False, True, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Same DateTime, SqlDateTime and "datetime" arguments as CreatedOn, but without the True, 0
    ''' pair.
    ''' </summary>
    <AdDbColumnInfo(DbType.DateTime, "", "LastModifiedOn", 0, 8, False, False, True, False, False, Nothing, GetType(DateTime), False, False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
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
