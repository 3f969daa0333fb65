' Holds one batch-template record as seven nullable fields. Each field is exposed through an
' overridable property whose AdDbColumnInfoAttribute records the matching column's metadata: name,
' DbType, size, nullability, and key or identity flags. Values come in through the seven-argument
' constructor or the property setters, and are stored exactly as given with no checks or
' conversion. The attribute flags are therefore the only place in this class where column rules
' such as AllowDbNull or IsReadOnly are written down.
Imports Microsoft.VisualBasic
Imports System

Namespace Model

Public Class x_BatchTemplate

#Region "Variables Declaration"

    ''' <summary>
    ''' Every backing field is Nullable so an unset value (Nothing, HasValue False) stays distinct
    ''' from a real zero. For example, a BatchNumber never assigned reads back as Nothing rather
    ''' than 0.
    ''' </summary>
    Private _BatchTemplateId As Nullable(Of Integer)
    Private _BatchNumber As Nullable(Of Integer)
    Private _EnteredBy As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

    ''' <summary>
    ''' Leaves all seven fields as Nothing, so an object built here is filled afterwards through the
    ''' property setters.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional and five of them share the type Nullable(Of Integer). Swapping,
    ''' say, enteredby and createdby still compiles and silently stores each value in the other
    ''' field.
    ''' </summary>
    Public Sub New(ByVal batchtemplateid As Nullable(Of Integer), ByVal batchnumber As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _BatchTemplateId = batchtemplateid
        _BatchNumber = batchnumber
        _EnteredBy = enteredby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only, and
    ''' disallows nulls. The property still has a public setter and a nullable type, so a freshly
    ''' built object holds Nothing here until something assigns the key.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BatchTemplateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BatchTemplateId() As Nullable(Of Integer)
        Get
            Return _BatchTemplateId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BatchTemplateId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata sets AllowDbNull False for BatchNumber, yet the property accepts Nothing.
    ''' Nothing in this class ensures a value is present before the record is used.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BatchNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BatchNumber() As Nullable(Of Integer)
        Get
            Return _BatchNumber
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BatchNumber = value
        End Set
    End Property

    ''' <summary>
    ''' EnteredBy is likewise marked AllowDbNull False while remaining nullable here. Supplying a
    ''' value is left to whoever fills the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EnteredBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy is marked AllowDbNull True, so Nothing here matches what the column metadata
    ''' permits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata pairs this DateTime with SqlDateTime and a datetime column of precision 23 and
    ''' scale 3, which keeps three fractional-second digits. SqlDateTime cannot hold dates before
    ''' 1753, so a value such as DateTime.MinValue fits this property but not that column type.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy is nullable in both the property and the metadata (AllowDbNull True), so a
    ''' record that was never modified can leave it as Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This property uses the same datetime metadata as CreatedOn, so the three-digit
    ''' fractional-second precision and the 1753 lower bound of SqlDateTime apply here too.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

End Class

End Namespace
