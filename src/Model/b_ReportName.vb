Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Validation

Namespace Model

'''
''' This object represents the properties and methods of a b_ReportName.
'''
Public Class b_ReportName

    ''' <summary>
    ''' Leaves every property Nothing. BuildList and ToListOfObjects create instances this way and
    ''' then set the properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets all six backing fields directly, bypassing the property setters, so overrides of those
    ''' setters do not run during construction.
    ''' </summary>
    Public Sub New(ByVal reportid As Nullable(Of Int32), ByVal reportname As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _ReportId = reportid
        _ReportName = reportname
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Nullable, so Nothing can mean there is no key yet. Insert returns the new identity through
    ''' its ByRef argument and does not set this property.
    ''' </summary>
    Private _ReportId As Nullable(Of Int32)

    ''' <summary>
    ''' Describes an identity, auto-increment, read-only primary key. This matches Insert leaving
    ''' ReportId out of its column list and reading it back with scope_identity().
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReportId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Overridable Property ReportId() As Nullable(Of Int32)
        Get
            Return _ReportId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ReportId = value
        End Set
    End Property

    ''' <summary>
    ''' When this is Nothing, Update skips the ReportName column and Insert sends NULL.
    ''' </summary>
    Private _ReportName As String

    ''' <summary>
    ''' The attribute records a 50-character varchar column that does not allow NULL. This class
    ''' itself makes no length or null check.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ReportName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Overridable Property ReportName() As String
        Get
            Return _ReportName
        End Get
        Set(ByVal value As String)
            _ReportName = value
        End Set
    End Property

    ''' <summary>
    ''' For CreatedBy and LastModifiedBy, Update treats Nothing as "leave unchanged" and
    ''' Int32.MinValue as "set to NULL".
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' For the date fields, Insert and Update both write DateTime.MinValue as NULL. Nothing means
    ''' NULL on insert and "unchanged" on update.
    ''' </summary>
    Private _CreatedOn As Nullable(Of DateTime)

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Nullable(Of Int32)

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Property names must equal the column names, because BuildList reads columns under these
    ''' names and ToListOfObjects and ToDataTable match them by reflection.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

End Class

End Namespace
