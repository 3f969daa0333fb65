' Holds one budget category as a plain data object. It has eight nullable fields, each behind an
' Overridable property tagged with an AdDbColumnInfo attribute from AdDataAccessComponent. Values
' go in through the full constructor, or through the parameterless constructor followed by the
' setters, and come out through the getters. No member checks, converts or derives a value.
' ParentBudgetCategoryId lets one category name another as its parent, and SequenceNo sits beside
' it. Each attribute spells out the column name and SQL type as string literals, so renaming or
' retyping a property leaves the attribute unchanged unless it is edited too.
Imports Microsoft.VisualBasic
Imports System
Imports AdDataAccessComponent

Namespace Model
Public Class i_BudgetCategory
#Region "Variables Declaration"
    ''' <summary>
    ''' Each field is a Nullable or a String, so an instance from the parameterless constructor
    ''' starts with no value in any column, not with zero or a default date.
    ''' </summary>
    Private _BudgetCategoryId As Nullable(Of Int32)
    Private _CategoryName As String
    Private _ParentBudgetCategoryId As Nullable(Of Int32)
    Private _SequenceNo As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifyBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Leaves every field empty; callers fill the object through the property setters.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies each argument straight into its field, in declaration order, with no checks. Five of
    ''' the eight parameters are Nullable(Of Int32), so swapped arguments still compile and silently
    ''' store, for example, a parent id in SequenceNo.
    ''' </summary>
    Public Sub New(ByVal budgetcategoryid As Nullable(Of Int32), ByVal categoryname As String, ByVal parentbudgetcategoryid As Nullable(Of Int32), ByVal sequenceno As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _BudgetCategoryId = budgetcategoryid
        _CategoryName = categoryname
        _ParentBudgetCategoryId = parentbudgetcategoryid
        _SequenceNo = sequenceno
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' This is the only attribute in the class that passes True as its ninth, tenth, thirteenth and
    ''' sixteenth arguments. Copying it onto a new property would give that property the same
    ''' settings as BudgetCategoryId.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "BudgetCategoryId", 0, 4, False, False, False, True, True, Nothing, GetType(Int32), True, False, Nothing, True, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property BudgetCategoryId() As Nullable(Of Int32)
        Get
            Return _BudgetCategoryId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            ' Assigning an Integer converts implicitly to the Nullable, and assigning Nothing
            ' clears the id.
            _BudgetCategoryId = Value
        End Set
    End Property
    ''' <summary>
    ''' CategoryName and BudgetCategoryId are the only attributes here with False as the eighth
    ''' argument; the other six pass True. This is also the only String column, typed "varchar".
    ''' </summary>
    <AdDbColumnInfo(DbType.String, "", "CategoryName", 0, 255, False, False, False, False, False, Nothing, GetType(String), False, False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlString), "varchar")> _
    Public Overridable Property CategoryName() As String
        Get
            Return _CategoryName
        End Get
        Set(ByVal Value As String)
            _CategoryName = Value
        End Set
    End Property
    ''' <summary>
    ''' The seventeenth to nineteenth arguments stay False, Nothing, Nothing. Nothing in this
    ''' attribute points the parent id back at BudgetCategoryId, unlike the BudgetCategoryid
    ''' attribute in i_BudgetCategoryAccountHeadMapping.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "ParentBudgetCategoryId", 0, 4, False, False, True, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property ParentBudgetCategoryId() As Nullable(Of Int32)
        Get
            Return _ParentBudgetCategoryId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _ParentBudgetCategoryId = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType.Int32, "", "SequenceNo", 0, 4, False, False, True, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property SequenceNo() As Nullable(Of Int32)
        Get
            Return _SequenceNo
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _SequenceNo = Value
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
    ''' Both date columns pass DbType.DateTime, SqlDateTime and "datetime"; the setter accepts any
    ''' DateTime without checking it.
    ''' </summary>
    <AdDbColumnInfo(DbType.DateTime, "", "CreatedOn", 0, 8, False, False, True, False, False, Nothing, GetType(DateTime), False, False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' The name here is LastModifyBy, while i_BudgetCategoryAccountHeadMapping uses LastModifiedBy,
    ''' so code copying audit values between them needs both names.
    ''' </summary>
    <AdDbColumnInfo(DbType.Int32, "", "LastModifyBy", 0, 4, False, False, True, False, False, Nothing, GetType(Int32), False, False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifyBy = Value
        End Set
    End Property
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
