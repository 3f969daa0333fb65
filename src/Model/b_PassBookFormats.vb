' Holds one passbook-format record as seven plain nullable values, with no validation or other
' logic. Each public property reads and writes exactly one private backing field and carries an
' AdDbColumnInfo attribute that records its column name, database type, size, nullability and key
' roles. An object is filled either by the parameterless constructor followed by property sets, or
' by the seven-argument constructor that assigns every field at once. No order of calls is
' required.
Imports System
Imports AdDataAccessComponent

Namespace Model
Public Class b_PassBookFormats


#Region "Class Property Declarations"
    ''' <summary>
    ''' The field is nullable so an object can exist without an id value. The attribute on its
    ''' property marks the column as an identity, auto-increment primary key.
    ''' </summary>
    Private _PassBookFormatId As System.Nullable(Of Int32)
    ''' <summary>
    ''' The class places no limit on this string. The length of 100 and the non-null rule appear
    ''' only in the property's attribute.
    ''' </summary>
    Private _FormatName As String
    ''' <summary>
    ''' The attribute on its property marks this value as a foreign key to the CodeId column of
    ''' b_Code. The class itself never checks that the referenced code exists.
    ''' </summary>
    Private _AccountTypeCode As System.Nullable(Of Int32)
    ''' <summary>
    ''' These four fields are the only ones whose attributes set AllowDbNull to True. The other
    ''' three columns are declared non-null, even though their fields can still hold Nothing.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region
#Region "Class Constructor"

    ''' <summary>
    ''' Leaves every field at its default. The nullable fields have HasValue False and FormatName is
    ''' Nothing until a property is set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field in parameter order, with no checks. Nothing is kept as
    ''' given, even for columns whose attribute says AllowDbNull False. Callers must pass the values
    ''' in the same order as the parameters, because the three Int32 and two DateTime arguments are
    ''' easy to swap unnoticed.
    ''' </summary>
    Public Sub New(ByVal passbookformatid As System.Nullable(Of Int32), _
        ByVal formatname As String, _
        ByVal accounttypecode As System.Nullable(Of Int32), _
        ByVal createdby As System.Nullable(Of Int32), _
        ByVal createdon As System.Nullable(Of DateTime), _
        ByVal lastmodifiedby As System.Nullable(Of Int32), _
        ByVal lastmodifiedon As System.Nullable(Of DateTime))
        MyBase.New()
        _PassBookFormatId = passbookformatid
        _FormatName = formatname
        _AccountTypeCode = accounttypecode
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region
#Region "Class Property Definitions"

    ''' <summary>
    ''' Besides identity and primary key, the attribute sets IsReadOnly to True. The property still
    ''' has a public setter, so the class itself does not stop the id being changed. Every property
    ''' is Overridable, so a derived class may replace any getter or setter.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassBookFormatId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property PassBookFormatId() As System.Nullable(Of Int32)
        Get
            Return _PassBookFormatId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _PassBookFormatId = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute declares a varchar column of size 100 with a SqlString provider type.
    ''' Assigning a longer string succeeds here, because the setter only stores the value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="FormatName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property FormatName() As String
        Get
            Return _FormatName
        End Get
        Set(ByVal Value As String)
            _FormatName = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute names the referenced table (b_Code) and column (CodeId). These are the only
    ''' FkTableName and FkColumnName values in the class that are not Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountTypeCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountTypeCode() As System.Nullable(Of Int32)
        Get
            Return _AccountTypeCode
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _AccountTypeCode = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The DateTime value is stored as given, including its Kind. The attribute only records that
    ''' the column is a datetime with a SqlDateTime provider type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' This attribute matches the one on CreatedOn except for the column name. Both describe
    ''' nullable datetime columns.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
