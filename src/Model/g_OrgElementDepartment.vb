' Holds one department row as an in-memory object: each column has a private nullable field and a
' public property that reads and writes it unchanged. Each property carries an AdDbColumnInfo
' attribute that records the column's name, database type, size, nullability, and key and identity
' flags as metadata. Values come in through the eleven-argument constructor or the setters and go
' out through the getters. No member checks them, so the limits in the attributes are descriptive
' only. System.Data is imported so that DbType and SqlTypes resolve by their short names inside
' the attributes.
Imports System.Data
Imports PELRAVIA.DBModelHelper
Namespace Model
''' <summary>
''' Every property is Overridable, so a subclass can replace any getter or setter. Such an override
''' then decides what reaches the backing field.
''' </summary>
Public Class g_OrgElementDepartment
    ''' <summary>
    ''' The key is Integer? so that a department object not yet given an id can hold Nothing instead
    ''' of a misleading 0.
    ''' </summary>
    Private _OrgElementDepartmentId As Integer?
    Private _OrgElementId As Integer?
    Private _Code As String
    Private _Name As String
    Private _GpId As Integer?
    Private _Status As Integer?
    ''' <summary>
    ''' Date fields use DateTime? so that an unset date stays Nothing rather than becoming
    ''' DateTime.MinValue.
    ''' </summary>
    Private _StatusDate As DateTime?
    Private _Createdby As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Leaves every field at Nothing, for nullable values and strings alike. This lets an object be
    ''' built first and filled property by property afterwards.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Arguments are stored by position in field order. Several neighbours share the type Integer?,
    ''' so a swap still compiles. For example, passing (5, 12, ...) when 12 was meant as the
    ''' department id silently stores 5 as the id and 12 as OrgElementId.
    ''' </summary>
    Public Sub New(ByVal orgelementdepartmentid As Integer?, ByVal orgelementid As Integer?, ByVal code As String, ByVal name As String, ByVal gpid As Integer?, ByVal status As Integer?, ByVal statusdate As DateTime?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
        _OrgElementDepartmentId = orgelementdepartmentid
        _OrgElementId = orgelementid
        _Code = code
        _Name = name
        _GpId = gpid
        _Status = status
        _StatusDate = statusdate
        _Createdby = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' Marks the column as the identity primary key and flags it read-only and not nullable. Those
    ''' flags describe the column only: the property stays settable, so a loaded object can carry
    ''' its id.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.Int32,  ColumnDescription:= "", ColumnName:= "OrgElementDepartmentId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= false,  IsKey:= false, AllowDbNull:= false, IsIdentity:= true, IsAutoIncrement:= true, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= true, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= true, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32), CoreDbType:= "int")>  _
    Public Overridable Property OrgElementDepartmentId() As Integer?
        Get
            Return _OrgElementDepartmentId
        End Get
        Set(ByVal value As Integer?)
            _OrgElementDepartmentId = value
        End Set
    End Property
    ''' <summary>
    ''' OrgElementId is declared not nullable, and IsForeignKey is false with no FkTableName, so the
    ''' attribute records no link to another table.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.Int32,  ColumnDescription:= "", ColumnName:= "OrgElementId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= false,  IsKey:= false, AllowDbNull:= false, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32), CoreDbType:= "int")>  _
    Public Overridable Property OrgElementId() As Integer?
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As Integer?)
            _OrgElementId = value
        End Set
    End Property
    ''' <summary>
    ''' Code is a nullable varchar of size 10. The setter does not enforce that size, so a
    ''' 12-character value is kept here unchanged, and the limit applies only where the column
    ''' metadata is used.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.String,  ColumnDescription:= "", ColumnName:= "Code", ColumnOrdinal:= 0, ColumnSize:= 10, IsUnique:= false,  IsKey:= false, AllowDbNull:= true, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(String), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 255, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlString), CoreDbType:= "varchar")>  _
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    ''' <summary>
    ''' Name is declared not nullable with size 100. Assigning Nothing or a longer string is still
    ''' accepted by this property, because the attribute does not act on the setter.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.String,  ColumnDescription:= "", ColumnName:= "Name", ColumnOrdinal:= 0, ColumnSize:= 100, IsUnique:= false,  IsKey:= false, AllowDbNull:= false, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(String), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 255, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlString), CoreDbType:= "varchar")>  _
    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' GpId is declared as a required int. An object made with the parameterless constructor holds
    ''' Nothing here until it is set.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.Int32,  ColumnDescription:= "", ColumnName:= "GpId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= false,  IsKey:= false, AllowDbNull:= false, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32), CoreDbType:= "int")>  _
    Public Overridable Property GpId() As Integer?
        Get
            Return _GpId
        End Get
        Set(ByVal value As Integer?)
            _GpId = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute records a column default of 0 for Status. The backing field does not take that
    ''' value: after New() Status is Nothing, not 0, unless a caller assigns it.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.Int32,  ColumnDescription:= "", ColumnName:= "Status", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= false,  IsKey:= false, AllowDbNull:= false, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= false, HasDefaultValue:= true, DefaultValue:= 0, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32), CoreDbType:= "int")>  _
    Public Overridable Property Status() As Integer?
        Get
            Return _Status
        End Get
        Set(ByVal value As Integer?)
            _Status = value
        End Set
    End Property
    ''' <summary>
    ''' StatusDate is nullable. The setter does not tie it to changes of Status, so a caller must
    ''' update the two together if they should match.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.DateTime,  ColumnDescription:= "", ColumnName:= "StatusDate", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= false,  IsKey:= false, AllowDbNull:= true, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(SqlTypes.SqlDateTime), CoreDbType:= "datetime")>  _
    Public Overridable Property StatusDate() As DateTime?
        Get
            Return _StatusDate
        End Get
        Set(ByVal value As DateTime?)
            _StatusDate = value
        End Set
    End Property
    ''' <summary>
    ''' Createdby, CreatedOn, LastModifiedBy and LastModifiedOn are all declared nullable. Nothing
    ''' in this class fills them automatically, so the audit values are whatever the caller
    ''' supplies.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.Int32,  ColumnDescription:= "", ColumnName:= "Createdby", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= false,  IsKey:= false, AllowDbNull:= true, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32), CoreDbType:= "int")>  _
    Public Overridable Property Createdby() As Integer?
        Get
            Return _Createdby
        End Get
        Set(ByVal value As Integer?)
            _Createdby = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute states that CreatedOn has a default value. As with Status, the field itself
    ''' starts as Nothing and is not filled from that default.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.DateTime,  ColumnDescription:= "", ColumnName:= "CreatedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= false,  IsKey:= false, AllowDbNull:= true, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= false, HasDefaultValue:= true, DefaultValue:= 0, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(SqlTypes.SqlDateTime), CoreDbType:= "datetime")>  _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedBy is set independently of LastModifiedOn. Updating one leaves the other as it
    ''' was.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.Int32,  ColumnDescription:= "", ColumnName:= "LastModifiedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= false,  IsKey:= false, AllowDbNull:= true, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(SqlTypes.SqlInt32), CoreDbType:= "int")>  _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedOn is a plain stored value, like the rest. No setter in the class touches it, so
    ''' a change to another property does not refresh it.
    ''' </summary>
    <AdDbColumnInfo(DbType:= System.Data.DbType.DateTime,  ColumnDescription:= "", ColumnName:= "LastModifiedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= false,  IsKey:= false, AllowDbNull:= true, IsIdentity:= false, IsAutoIncrement:= false, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= false, HasDefaultValue:= false, DefaultValue:= Nothing, IsReadOnly:= false, IsForeignKey:= false, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(SqlTypes.SqlDateTime), CoreDbType:= "datetime")>  _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
