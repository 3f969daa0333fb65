' Represents one contributor record as a plain in-memory object whose ten properties each map to
' one database column. Each property sits on a private backing field and is tagged with an
' AdDbColumnInfo attribute that records that column's type, size, nullability, key and identity
' flags. Code elsewhere that reads those attributes can use them to move values between this
' object and the table. The object itself does no validation, loading or saving, so the attribute
' metadata is descriptive only and nothing here enforces it.
#Region "Custom Namespaces"
Imports AdDataAccessComponent

#End Region

Namespace Model
''' <summary>
''' Every property is declared Overridable, so a derived type can replace any getter or setter. The
''' attributes describe the column a property maps to and stay on the base declaration.
''' </summary>
Public Class p_Contributor
#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at Nothing, so each nullable property reports HasValue False and each
    ''' string is Nothing until it is assigned.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Assigns each argument straight to its backing field in declaration order, without checks or
    ''' trimming. The Date arguments need no conversion because Date in Visual Basic is the same
    ''' type as DateTime.
    ''' </summary>
    Public Sub New(ByVal contributorid As Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal constantid As Nullable(Of Integer))
        _ContributorId = contributorid
        _Code = code
        _Name = name
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _ConstantId = constantid
    End Sub
#End Region

#Region "Class Property Declarations"
    ''' <summary>
    ''' Each backing field is reached only through its matching property, and the constructor writes
    ''' these fields directly rather than going through the setters. Logic added to a setter
    ''' therefore will not run for values passed to the constructor.
    ''' </summary>
    Private _ContributorId As Nullable(Of Integer)
    Private _Code As String
    Private _Name As String
    Private _Remarks As String
    Private _Status As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    Private _ConstantId As Nullable(Of Integer)

    ''' <summary>
    ''' The metadata marks this column as the identity, auto-incrementing primary key and read-only.
    ''' The setter below still accepts any value, including Nothing, so a new object can exist
    ''' without an id until one is assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ContributorId() As Nullable(Of Integer)
        Get
            Return _ContributorId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ContributorId = Value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 10 is recorded only as metadata. For example, a 12-character code is kept whole
    ''' in the field, and any truncation or rejection happens outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal Value As String)
            _Code = Value
        End Set
    End Property

    ''' <summary>
    ''' The name column is described as varchar of size 100 and not nullable. The property still
    ''' holds Nothing until it is set, so callers that build rows from this object must supply a
    ''' value themselves.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    ''' <summary>
    ''' Remarks is the only string column whose metadata allows database nulls. Leaving it as
    ''' Nothing is therefore consistent with the column description, unlike Code and Name.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Status is described as a non-nullable int, but the property type is nullable. An unassigned
    ''' Status reads as a Nullable with HasValue False rather than as zero.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            Return _Status
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _Status = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy share the same int metadata and both allow database nulls. The
    ''' class does not fill either one automatically.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn is the only column whose metadata sets HasDefaultValue to True. The property
    ''' itself gets no default here and stays Nothing until it is assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedOn has no default in its metadata and is not changed by any other setter.
    ''' Updating it when other properties change is left to the caller.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the only property marked as a foreign key; it refers to the ConstantId column of the
    ''' p_Constant table. The class holds just the key value, not the related record.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ConstantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ConstantId", FkTableName:="p_Constant", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ConstantId() As Nullable(Of Integer)
        Get
            Return _ConstantId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' As with every setter in this class, the value is stored as given, with no range or
            ' existence check against the referenced table.
            _ConstantId = Value
        End Set
    End Property
#End Region

End Class
End Namespace
