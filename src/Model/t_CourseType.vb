' Holds one row of a course-type table as a plain in-memory object: seven private fields, each
' exposed through an overridable property that reads and writes its field with no checks or
' conversion. Each property carries an AdDbColumnInfo attribute recording its column's name,
' database type, size, nullability and key and identity flags, as metadata for code that reads
' attributes by reflection. The class keeps no shared state and needs no order of calls: either
' constructor may be used, and every value can be changed afterwards through the setters.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.DateTime
Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
#Region " t_CourseType "

Public Class t_CourseType

#Region "Private Member Data"

    ''' <summary>
    ''' Nullable so the object can exist with no id, as a new object does when the empty constructor
    ''' is used; the attribute on CourseTypeId marks this column as an identity, auto-increment
    ''' primary key.
    ''' </summary>
    Private _CourseTypeId As Nullable(Of Int32)
    Private _Name As String
    Private _ShortName As String
    ''' <summary>
    ''' The four audit fields are nullable, matching AllowDbNull:=True in their column attributes,
    ''' so an object can carry no creator, creation time or modification data.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region


#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its default: Nothing for Name and ShortName, and no value (HasValue
    ''' False) for each Nullable field.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field exactly as given, with no validation. Nothing is
    ''' accepted for name and shortname even though their attributes declare AllowDbNull:=False, so
    ''' this constructor does not enforce required columns.
    ''' </summary>
    Public Sub New(ByVal coursetypeid As Nullable(Of Int32), ByVal name As String, ByVal shortname As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        Me._CourseTypeId = coursetypeid
        Me._Name = name
        Me._ShortName = shortname
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Members"
    ''' <summary>
    ''' The metadata says IsReadOnly True and IsIdentity True, yet the setter still assigns any
    ''' value, including Nothing. ColumnOrdinal is 0 on every attribute in this class, so it does
    ''' not distinguish column positions.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CourseTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CourseTypeId() As Nullable(Of Int32)
        Get
            Return (Me._CourseTypeId)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CourseTypeId = value
        End Set
    End Property
	
    ''' <summary>
    ''' ColumnSize:=100 records the varchar limit only as metadata; the setter neither checks nor
    ''' trims length, so a 150-character name is kept whole in the object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return (Me._Name)
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property
	
    ''' <summary>
    ''' Same pattern as Name with a 50-character varchar limit recorded in ColumnSize; a longer
    ''' value is still stored unchanged by the setter.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ShortName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ShortName() As String
        Get
            Return (Me._ShortName)
        End Get
        Set(ByVal value As String)
            Me._ShortName = value
        End Set
    End Property
	
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return (Me._CreatedBy)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
	
    ''' <summary>
    ''' The only attribute in this class with HasDefaultValue True and a DefaultValue of 0; this is
    ''' metadata only, and the property itself holds no value until it is assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return (Me._CreatedOn)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
	
    ''' <summary>
    ''' Nullable Int32 like CreatedBy; the setter stores whatever it is given, so keeping
    ''' LastModifiedBy and LastModifiedOn in step is left to callers.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return (Me._LastModifiedBy)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property
	
    ''' <summary>
    ''' Mapped to SqlDateTime, whose range starts in 1753, while a .NET DateTime can hold earlier
    ''' values; the setter accepts any DateTime without checking that range.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return (Me._LastModifiedOn)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property
	
#End Region


End Class

#End Region
End Namespace
