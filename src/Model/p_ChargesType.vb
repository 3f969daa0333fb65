' Holds one charges-type record in memory as a set of mutable fields. Each field is exposed
' through an Overridable property whose getter and setter only read and write it, with no
' validation or conversion. Every property carries an AdDbColumnInfoAttribute, readable through
' reflection, that records the matching database column: its name, DbType, size, nullability, key
' and identity flags and SQL Server provider type. An instance is built either with the empty
' constructor followed by property sets, or with the full constructor that takes every column in
' declaration order. Instances share no state.
Imports System.Data.Common
Imports System.Data
Namespace Model
Public Class p_ChargesType

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field unset: the Nullable fields have HasValue False and the string fields are
    ''' Nothing, until properties are assigned.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments follow the property order. They are written straight to the backing fields rather
    ''' than through the properties, so a subclass that overrides a setter does not see these
    ''' initial values pass through it.
    ''' </summary>
    Public Sub New(ByVal chargestypeid As Nullable(Of System.Int32), ByVal code As System.String, ByVal name As System.String, ByVal remarks As System.String, ByVal status As Nullable(Of System.Int32), ByVal createdby As Nullable(Of System.Int32), ByVal createdon As Nullable(Of System.DateTime), ByVal lastmodifiedby As Nullable(Of System.Int32), ByVal lastmodifiedon As Nullable(Of System.DateTime))
        _ChargesTypeId = chargestypeid
        _Code = code
        _Name = name
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The property type is Nullable even though the attribute gives AllowDbNull False, so an
    ''' instance can exist with no id. The attribute marks this column as identity, auto-increment,
    ''' primary key and read-only. Only this column has those flags.
    ''' </summary>
    Private _ChargesTypeId As Nullable(Of System.Int32)
    ''' <summary>
    ''' ColumnOrdinal is 0 on this and every other column attribute in the class, so ColumnName is
    ''' the value that tells the columns apart.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChargesTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChargesTypeId() As Nullable(Of System.Int32)
        Get
            Return _ChargesTypeId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _ChargesTypeId = value
        End Set
    End Property

    Private _Code As System.String
    ''' <summary>
    ''' The 10-character limit and the non-null rule exist only in this attribute. The setter
    ''' accepts Nothing or a string of any length, so checking falls to whoever stores the value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Code() As System.String
        Get
            Return _Code
        End Get
        Set(ByVal value As System.String)
            _Code = value
        End Set
    End Property

    Private _Name As System.String
    ''' <summary>
    ''' Same pattern as Code, but with a 100-character varchar limit. The attribute marks it
    ''' non-nullable, yet the property still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As System.String
        Get
            Return _Name
        End Get
        Set(ByVal value As System.String)
            _Name = value
        End Set
    End Property

    Private _Remarks As System.String
    ''' <summary>
    ''' This is the only string column whose attribute allows database nulls, with a limit of 255
    ''' characters.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As System.String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As System.String)
            _Remarks = value
        End Set
    End Property

    Private _Status As Nullable(Of System.Int32)
    ''' <summary>
    ''' The attribute gives AllowDbNull False for this int column, yet the Nullable property can
    ''' still hold no value. The class assigns no meaning to particular status numbers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of System.Int32)
        Get
            Return _Status
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _Status = value
        End Set
    End Property

    Private _CreatedBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' CreatedBy and LastModifiedBy are nullable int columns with matching attributes. The class
    ''' does not fill them itself; callers must set them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of System.Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of System.DateTime)
    ''' <summary>
    ''' This is the only column whose attribute sets HasDefaultValue True, with DefaultValue 0.
    ''' NumericPrecision 23 and NumericScale 3 are the figures SQL Server reports for its datetime
    ''' type, which has millisecond-level scale.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of System.DateTime))
            ' Nothing here stamps a time. CreatedOn keeps whatever the caller or constructor
            ' supplies, including no value.
            _CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Nullable(Of System.Int32)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of System.Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of System.DateTime)
    ''' <summary>
    ''' Its attribute matches CreatedOn's except that no default value is declared, so an unset
    ''' LastModifiedOn has nothing in its metadata to fall back on.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of System.DateTime))
            ' As with every setter in the class, the value is stored as given. No related field,
            ' such as LastModifiedBy, is updated alongside it.
            _LastModifiedOn = value
        End Set
    End Property
#End Region

End Class
End Namespace
