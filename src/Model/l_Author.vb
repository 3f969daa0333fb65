Namespace Model
''' <summary>
''' This object represents the properties and methods of a l_Author.
''' </summary>
Public Class l_Author
#Region " Class Member Declarations "

    Private _AuthorId As Nullable(Of Decimal)
    Private _AuthorName As String
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifyBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region " Constructors "

    Public Sub New()

    End Sub

    Public Sub New(ByVal authorid As Nullable(Of Decimal), ByVal authorname As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

        _AuthorId = authorid
        _AuthorName = authorname
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region " Class Property Declarations "

    ''' <summary>
    ''' When overridden in a derived class, gets or sets the AuthorId For this l_Author.
    ''' </summary>
    ''' <value>The Decimal AuthorId.</value>
    ''' <remarks>Primary Key</remarks>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnSize:=17, ColumnName:="AuthorId", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=True, IsForeignKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, FkTableName:=Nothing, FkColumnName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property AuthorId() As Nullable(Of Decimal)
        Get
            Return _AuthorId
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _AuthorId = Value
        End Set
    End Property

    ''' <summary>
    ''' When overridden in a derived class, gets or sets the AuthorName For this l_Author.
    ''' </summary>
    ''' <value>The String AuthorName.</value>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnSize:=100, ColumnName:="AuthorName", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, IsForeignKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkTableName:=Nothing, FkColumnName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property AuthorName() As String
        Get
            Return _AuthorName
        End Get
        Set(ByVal Value As String)
            _AuthorName = Value
        End Set
    End Property

    ''' <summary>
    ''' When overridden in a derived class, gets or sets the CreatedBy For this l_Author.
    ''' </summary>
    ''' <value>The Int32 CreatedBy.</value>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnSize:=4, ColumnName:="CreatedBy", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, IsForeignKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkTableName:=Nothing, FkColumnName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' When overridden in a derived class, gets or sets the CreatedOn For this l_Author.
    ''' </summary>
    ''' <value>The DateTime CreatedOn.</value>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnSize:=8, ColumnName:="CreatedOn", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, IsForeignKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkTableName:=Nothing, FkColumnName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' When overridden in a derived class, gets or sets the LastModifyBy For this l_Author.
    ''' </summary>
    ''' <value>The Int32 LastModifyBy.</value>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnSize:=4, ColumnName:="LastModifyBy", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, IsForeignKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkTableName:=Nothing, FkColumnName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifyBy = Value
        End Set
    End Property

    ''' <summary>
    ''' When overridden in a derived class, gets or sets the LastModifiedOn For this l_Author.
    ''' </summary>
    ''' <value>The DateTime LastModifiedOn.</value>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnSize:=8, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, IsForeignKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkTableName:=Nothing, FkColumnName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
