Imports Pelravia.Practices.EnterpriseLibrary.Common.Configuration
Imports System.Data.Common
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace Model
''' <summary>
''' Carries one audit_AuditObjectList row in memory: a nullable integer key, an ObjectName string
''' and a nullable IsActive flag, each stored in a private field behind an Overridable property.
''' Each property carries an AdDbColumnInfo attribute that records its column name, database type,
''' size, nullability and key flags. The nullable key and flag types let Nothing stand for a value
''' that has not been set, while ObjectName uses Nothing for the same purpose. No logic beyond
''' storing and returning values is present.
''' </summary>
Public Class audit_AuditObjectList

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores the three arguments unchanged, and any of them may be Nothing.
    ''' </summary>
    Public Sub New(ByVal auditobjectlistid As Integer?, ByVal objectname As String, ByVal isactive As Boolean?)
        Me._AuditObjectListId = auditobjectlistid
        Me._ObjectName = objectname
        Me._IsActive = isactive
    End Sub


    Private _AuditObjectListId As Integer?
    ''' <summary>
    ''' The attribute marks the column as an identity, auto-increment, read-only primary key, so the
    ''' database assigns its value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AuditObjectListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AuditObjectListId() As Integer?
        Get
            Return Me._AuditObjectListId
        End Get
        Set(ByVal Value As Integer?)
            Me._AuditObjectListId = Value
        End Set
    End Property


    Private _ObjectName As String
    ''' <summary>
    ''' The attribute declares a varchar column of size 1000 that does not allow nulls.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="ObjectName", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ObjectName() As String
        Get
            Return Me._ObjectName
        End Get
        Set(ByVal Value As String)
            Me._ObjectName = Value
        End Set
    End Property


    Private _IsActive As Boolean?
    ''' <summary>
    ''' The attribute declares a bit column with a database default; Boolean? lets the object leave
    ''' the flag unset until a value is known.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=1, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsActive() As Boolean?
        Get
            Return Me._IsActive
        End Get
        Set(ByVal Value As Boolean?)
            Me._IsActive = Value
        End Set
    End Property


End Class
End Namespace
