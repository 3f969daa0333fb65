Imports Pelravia.Practices.EnterpriseLibrary.Common.Configuration
Imports System.Data.Common
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace Model
''' <summary>
''' Carries one audit_AuditObject row in memory: a nullable integer key, the Changes text and a
''' nullable CreatedOn date, each held in a private field behind an Overridable property. Each
''' property carries an AdDbColumnInfo attribute that describes its column. audit_AuditObjectDalc
''' fills instances by column name in BuildList and ToListOfObjects, and reads them back in Insert,
''' Update, Delete and ToDataTable. In those methods a Nothing value means NULL on insert but leave
''' unchanged on update.
''' </summary>
Public Class audit_AuditObject

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Insert never sends AuditObjectId, so the value given here matters only for Update and Delete
    ''' by key.
    ''' </summary>
    Public Sub New(ByVal auditobjectid As Integer?, ByVal changes As String, ByVal createdon As DateTime?)
        Me._AuditObjectId = auditobjectid
        Me._Changes = changes
        Me._CreatedOn = createdon
    End Sub


    Private _AuditObjectId As Integer?
    ''' <summary>
    ''' The attribute marks this column as an identity, auto-increment, read-only primary key, which
    ''' fits Insert leaving it out of the column list.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AuditObjectId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AuditObjectId() As Integer?
        Get
            Return Me._AuditObjectId
        End Get
        Set(ByVal Value As Integer?)
            Me._AuditObjectId = Value
        End Set
    End Property


    Private _Changes As String
    ''' <summary>
    ''' The attribute declares a varchar column of size 4000; the data access code sends it as a
    ''' DbType.String parameter.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Changes", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Changes() As String
        Get
            Return Me._Changes
        End Get
        Set(ByVal Value As String)
            Me._Changes = Value
        End Set
    End Property


    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' Nullable here, and the data access code treats DateTime.MinValue like Nothing when writing
    ''' this column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            Me._CreatedOn = Value
        End Set
    End Property


End Class
End Namespace
