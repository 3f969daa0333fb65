' Describes one credit purpose type record as a plain object whose properties correspond
' one-to-one with database columns. Each property carries an AdDbColumnInfo attribute from
' AdDataAccessComponent that records the column's name, database type, size, nullability and key
' flags for data-access code to read. An instance is filled either through the property setters
' after the empty constructor, or all at once through the nine-argument constructor. The class
' holds no behaviour beyond storing these values.
Imports AdDataAccessComponent
Namespace Model
Public Class p_CreditPurposeType

    ''' <summary>
    ''' Leaves every property Nothing, so an object built this way has no key, code or audit values
    ''' until a caller sets them one by one.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Arguments arrive in the same order as the column properties below. Nothing passed in is
    ''' checked, so Nothing or over-long strings are stored as given.
    ''' </summary>
    Public Sub New(ByVal creditpurposetypeid? As Int32, ByVal code As String, ByVal name As String, ByVal remarks As String, ByVal status? As Int32, ByVal createdby? As Int32, ByVal createdon? As DateTime, ByVal lastmodifiedby? As Int32, ByVal lastmodifiedon? As DateTime)

        ' These underscore names are the hidden fields Visual Basic creates for the
        ' auto-implemented properties. Because the constructor writes them directly, an override
        ' of a property in a derived class is not run here.
        _CreditPurposeTypeId = creditpurposetypeid
        _Code = code
        _Name = name
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#Region " Public Properties "

    ''' <summary>
    ''' Flagged as identity, auto-increment, primary key and read-only, so it is the record's key
    ''' and is not a value to write back like the other columns. It is nullable, so Nothing marks an
    ''' object that has no key yet.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="CreditPurposeTypeId", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnSize:=4, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, IsPrimaryKey:=True, IsReadOnly:=True, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CreditPurposeTypeId As Int32?


    ''' <summary>
    ''' Marked as a varchar of size 10 that does not allow nulls, so a longer or missing code does
    ''' not fit what the attribute describes.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="Code", DbType:=DbType.String, NumericPrecision:=255, NumericScale:=255, ColumnSize:=10, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(String), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Code As String

    ''' <summary>
    ''' Same shape as Code but with a column size of 100.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="Name", DbType:=DbType.String, NumericPrecision:=255, NumericScale:=255, ColumnSize:=100, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(String), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Name As String

    ''' <summary>
    ''' Remarks is the only text column here marked as allowing nulls, with size 255.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="Remarks", DbType:=DbType.String, NumericPrecision:=255, NumericScale:=255, ColumnSize:=255, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(String), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Remarks As String

    ''' <summary>
    ''' Marked as not allowing nulls even though the property type is nullable, so Nothing here does
    ''' not match the column description.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="Status", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnSize:=4, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property Status As Int32?

    ''' <summary>
    ''' CreatedBy and the following three properties form the audit columns; all four are marked
    ''' nullable in their attributes.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="CreatedBy", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnSize:=4, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CreatedBy As Int32?

    ''' <summary>
    ''' The only column in this class whose attribute sets HasDefaultValue to True. It also carries
    ''' DefaultValue 0 and a scale of 3.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="CreatedOn", DbType:=DbType.DateTime, NumericPrecision:=23, NumericScale:=3, ColumnSize:=8, AllowDbNull:=True, DefaultValue:=0, HasDefaultValue:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property CreatedOn As DateTime?

    <AdDbColumnInfo(ColumnName:="LastModifiedBy", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnSize:=4, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property LastModifiedBy As Int32?

    ''' <summary>
    ''' Same attribute values as CreatedOn except that no default value is declared.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="LastModifiedOn", DbType:=DbType.DateTime, NumericPrecision:=23, NumericScale:=3, ColumnSize:=8, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, IsReadOnly:=False, ColumnDescription:="", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property LastModifiedOn As DateTime?


#End Region
End Class
End Namespace
