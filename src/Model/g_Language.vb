Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports AdDataAccessComponent

Namespace Model
#Region "Class:  g_Language"
''' <summary>
''' Plain data holder for one g_Language row, where each property wraps a private nullable field so
''' that Nothing marks a value as absent rather than zero. Property names double as column names for
''' the reflection in g_LanguageDalc.ToListOfObjects and ToDataTable. Each AdDbColumnInfo attribute
''' records that column's database type, size and key flags.
''' </summary>
Public Class g_Language 
    ''' <summary>
    ''' Leaves every field at Nothing, so Insert writes NULL for every column it sends, and Update
    ''' with such an object returns 0 without running.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets all seven fields directly with no checks. Passing Nothing for a value makes Update skip
    ''' that column and makes Insert write NULL.
    ''' </summary>
    Public Sub New(ByVal languageid As Integer?, ByVal type As Integer?, ByVal name As String, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
        Me._LanguageId = languageid
        Me._Type = type
        Me._Name = name
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    ' Define the fields that will hold our values 
    Private _LanguageId As Integer? 
    ''' <summary>
    ''' These fields are nullable so that an unset value differs from 0 or Date.MinValue. Update
    ''' relies on this, treating Nothing as leave unchanged and the MinValue sentinels as set to
    ''' NULL.
    ''' </summary>
    Private _Type As Integer? 
    Private _Name As String 
    Private _CreatedBy As Integer? 
    Private _CreatedOn As Date? 
    Private _LastModifiedBy As Integer? 
    Private _LastModifiedOn As Date? 


    ''' <summary>
    ''' The metadata marks LanguageId as the identity primary key. Insert never sends it and reads
    ''' the new value back, while Update and Delete without criteria use it in their where clause.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LanguageId", _
    ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), _
    IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LanguageId() As Integer? 
        Get 
            Return Me._LanguageId
        End Get
        Set(ByVal Value As Integer? )
            Me._LanguageId = Value
        End Set
    End Property 

    ''' <summary>
    ''' Type is an optional integer; in Update, a value of Integer.MinValue here writes NULL.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Type", _
    ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), _
    IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property Type() As Integer? 
        Get 
            Return Me._Type
        End Get
        Set(ByVal Value As Integer? )
            Me._Type = Value
        End Set
    End Property 

    ''' <summary>
    ''' Name is recorded as a varchar of up to 100 characters that does not allow NULL. It is the
    ''' only reference-typed property, so Nothing is its only absent state and it has no MinValue
    ''' sentinel.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", _
    ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
    IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
    Public Overridable Property Name() As String 
        Get 
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property 

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", _
    ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), _
    IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property CreatedBy() As Integer? 
        Get 
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As Integer? )
            Me._CreatedBy = Value
        End Set
    End Property 

    ''' <summary>
    ''' The CreatedOn metadata notes a database default. Insert treats Date.MinValue as absent and
    ''' sends NULL, while Update binds that sentinel to NULL in its SET clause.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", _
    ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), _
    IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property CreatedOn() As Date? 
        Get 
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As Date? )
            Me._CreatedOn = Value
        End Set
    End Property 

    ''' <summary>
    ''' LastModifiedBy follows the same rules as CreatedBy: Nothing skips the column in Update, and
    ''' Integer.MinValue writes NULL.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", _
    ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), _
    IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LastModifiedBy() As Integer? 
        Get 
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As Integer? )
            Me._LastModifiedBy = Value
        End Set
    End Property 

    ''' <summary>
    ''' LastModifiedOn follows the same rules as CreatedOn: Nothing skips the column in Update, and
    ''' Date.MinValue is sent as NULL by both Insert and Update.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", _
    ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), _
    IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
    IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3 _
    , ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property LastModifiedOn() As Date? 
        Get 
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As Date? )
            Me._LastModifiedOn = Value
        End Set
    End Property 

End Class 
#End Region 
End Namespace
