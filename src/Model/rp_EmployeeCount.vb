Imports System
Imports System.Xml.Serialization

Namespace Model
''' <summary>
''' Holds one rp_EmployeeCount row as an AdEntity subclass: an identity key, a report date, a count,
''' and creation and modification stamps. Every property is Nullable and carries an
''' AdDbColumnInfoAttribute recording its column name, DbType, size, nullability and key flags, so
''' the table's metadata travels with the class and can be read through reflection. The
''' parameterized constructor assigns the backing fields directly, so Overridable setters in a
''' subclass do not run for those values.
''' </summary>
Public Class rp_EmployeeCount
    Inherits AdEntity

#Region "Constructors"
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments follow the order of the properties below; any may be Nothing, for example
    ''' EmployeeCountId on a row whose key the database has yet to assign.
    ''' </summary>
    Public Sub New(ByVal employeecountid As System.Nullable(Of Integer), _
                ByVal reportdate As System.Nullable(Of DateTime), _
                ByVal employeecount As System.Nullable(Of Integer), _
                ByVal createdby As System.Nullable(Of Integer), _
                ByVal createdon As System.Nullable(Of DateTime), _
                ByVal lastmodifiedby As System.Nullable(Of Integer), _
                ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _EmployeeCountId = employeecountid
        _ReportDate = reportdate
        _EmployeeCount = employeecount
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Public Properties"
    Private _EmployeeCountId As Nullable(Of Integer)
    ''' <summary>
    ''' Marks EmployeeCountId as the identity, auto-increment primary key, with AllowDbNull False
    ''' and IsReadOnly True in the metadata, while the property itself stays Nullable and writable
    ''' so an unsaved instance can exist without a key.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EmployeeCountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeCountId() As System.Nullable(Of Integer)
        Get
            Return _EmployeeCountId
        End Get
        Set(value As System.Nullable(Of Integer))
            _EmployeeCountId = value
        End Set
    End Property
    Private _ReportDate As Nullable(Of DateTime)
    ''' <summary>
    ''' ReportDate is an optional column (AllowDbNull True); CoreDbType records the database type
    ''' name datetime alongside the DateTime and SqlDateTime types.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ReportDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ReportDate() As System.Nullable(Of DateTime)
        Get
            Return _ReportDate
        End Get
        Set(value As System.Nullable(Of DateTime))
            _ReportDate = value
        End Set
    End Property
    Private _EmployeeCount As Nullable(Of Integer)
    ''' <summary>
    ''' A Nothing EmployeeCount means no count is held, which stays distinct from a stored zero.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EmployeeCount", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeCount() As System.Nullable(Of Integer)
        Get
            Return _EmployeeCount
        End Get
        Set(value As System.Nullable(Of Integer))
            _EmployeeCount = value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Integer)
    ''' <summary>
    ''' CreatedBy holds an integer identifier; it is nullable and has IsForeignKey False with no
    ''' FkTableName, so the metadata links it to no other table.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Nothing in this class fills CreatedOn or LastModifiedOn automatically; they hold only what a
    ''' constructor or setter puts there.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Integer)
    ''' <summary>
    ''' LastModifiedBy repeats CreatedBy's attribute values except ColumnName.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' LastModifiedOn likewise repeats CreatedOn's values except ColumnName; ColumnOrdinal is 0 on
    ''' every property in this class, so ColumnName is the value that tells the columns apart.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
#End Region

End Class
End Namespace
