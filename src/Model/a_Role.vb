' Holds one role record as eight nullable fields, each exposed through an overridable property
' whose attribute records the matching database column's name, type, size, nullability and key
' role. Values enter either through the full constructor, which copies all eight arguments in one
' step, or through the empty constructor followed by property sets. No property checks, converts
' or derives its value, so whatever a caller assigns is what the instance holds.
Imports Pelravia.Bank.Model
Imports System

Namespace Model
Public Class a_Role
    ''' <summary>
    ''' Leaves every field at Nothing, so a role built this way has no id, name or links until its
    ''' properties are set one by one.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Stores each argument straight into its field with no validation, so a Nothing rolename is
    ''' accepted here even though its column attribute says the column does not allow nulls.
    ''' </summary>
    Public Sub New(ByVal roleid As System.Nullable(Of Decimal), ByVal rolename As String, ByVal designationid As System.Nullable(Of Int32), ByVal moduleid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        Me._RoleId = roleid
        Me._RoleName = rolename
        Me._DesignationId = designationid
        Me._ModuleId = moduleid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' Nullable so that a role not yet stored can exist without an id. The attribute marks the
    ''' column as the identity, auto-increment primary key and read-only, so the database, not this
    ''' class, supplies the number.
    ''' </summary>
    Private _RoleId As System.Nullable(Of Decimal)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, DataType:=GetType(Decimal), ColumnName:="RoleId", ColumnOrdinal:=0, ColumnSize:=17, IsPrimaryKey:=True, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, NumericPrecision:=18, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric", ColumnDescription:="", IsReadOnly:=True)> _
    Public Overridable Property RoleId() As System.Nullable(Of Decimal)
        Get
            Return _RoleId
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _RoleId = value
        End Set
    End Property
    ''' <summary>
    ''' A reference type, so it can hold Nothing. The attribute declares a varchar column of size
    ''' 100 that does not allow nulls, and the setter enforces neither limit.
    ''' </summary>
    Private _RoleName As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, DataType:=GetType(String), ColumnName:="RoleName", ColumnOrdinal:=0, ColumnSize:=100, IsPrimaryKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", ColumnDescription:="")> _
    Public Overridable Property RoleName() As String
        Get
            Return _RoleName
        End Get
        Set(ByVal value As String)
            _RoleName = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a foreign key to the DesignationId column of g_Designation. The column allows
    ''' nulls, so a role may carry no designation at all.
    ''' </summary>
    Private _DesignationId As System.Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataType:=GetType(Int32), ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", IsForeignKey:=True, FkColumnName:="DesignationId", FkTableName:="g_Designation", ColumnDescription:="")> _
    Public Overridable Property DesignationId() As System.Nullable(Of Int32)
        Get
            Return _DesignationId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _DesignationId = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a foreign key to the ModuleId column of a_Module. Like DesignationId, it may be
    ''' null.
    ''' </summary>
    Private _ModuleId As System.Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataType:=GetType(Int32), ColumnName:="ModuleId", ColumnOrdinal:=0, ColumnSize:=4, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", IsForeignKey:=True, FkColumnName:="ModuleId", FkTableName:="a_Module", ColumnDescription:="")> _
    Public Overridable Property ModuleId() As System.Nullable(Of Int32)
        Get
            Return _ModuleId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _ModuleId = value
        End Set
    End Property
    ''' <summary>
    ''' An audit value for who created the row, stored as a plain int column with no foreign key
    ''' declared.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataType:=GetType(Int32), ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnDescription:="")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Creation time, mapped to a SQL datetime column with precision 23 and scale 3. It is nullable
    ''' in both the field and the column.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, DataType:=GetType(DateTime), ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnDescription:="")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Who last changed the row. It has the same int mapping as CreatedBy and likewise declares no
    ''' foreign key.
    ''' </summary>
    Private _LastModifyBy As System.Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataType:=GetType(Int32), ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnDescription:="")> _
    Public Overridable Property LastModifyBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifyBy = value
        End Set
    End Property
    ''' <summary>
    ''' Last-change time, with the same datetime mapping as CreatedOn. Nothing in this class updates
    ''' it or LastModifyBy automatically when other fields change.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, DataType:=GetType(DateTime), ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnDescription:="")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
