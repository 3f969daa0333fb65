' Holds one row of a category table as a plain data object with no behaviour beyond storing
' values. There are seven backing fields, each exposed through an overridable property. Each
' property carries an AdDbColumnInfoAttribute recording its column name, database type, size,
' precision and key or identity flags. Values arrive either through the seven-argument constructor
' or through the setters after the parameterless constructor. Nothing here validates against those
' attributes; they only describe the columns for whatever code reads them.
Namespace Model
Public Class l_Category
#Region " Constructors "
    ''' <summary>
    ''' Leaves every field at Nothing, so callers can create an empty instance and fill it property
    ''' by property.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its field in declaration order without checks. Passing Nothing for
    ''' a Nullable argument leaves that value absent, and a negative issuedays, for example, is kept
    ''' as given.
    ''' </summary>
    Public Sub New(ByVal categoryid As System.Nullable(Of Decimal), ByVal categoryname As String, ByVal issuedays As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _categoryid = categoryid
        _categoryname = categoryname
        _issuedays = issuedays
        _createdby = createdby
        _createdon = createdon
        _lastmodifyby = lastmodifyby
        _lastmodifiedon = lastmodifiedon
    End Sub
#End Region
#Region " Public Properties "
    ''' <summary>
    ''' The attribute marks CategoryId as the primary key, identity, auto-increment and read-only.
    ''' The property is still Nullable, so an instance built before the row exists can hold no id at
    ''' all.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="CategoryId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDBNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property CategoryId() As System.Nullable(Of Decimal)
        Get
            ' Returns the stored Nullable directly, so HasValue is False until a value is assigned
            ' or passed to the constructor.
            Return _categoryid
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _categoryid = Value
        End Set
    End Property
    ''' <summary>
    ''' The column is a varchar of size 100 with AllowDBNull False. The property enforces neither: a
    ''' Nothing or a 150-character name stays in the field unchanged until the attribute is acted on
    ''' elsewhere.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CategoryName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDBNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CategoryName() As String
        Get
            Return _categoryname
        End Get
        Set(ByVal value As String)
            _categoryname = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared as numeric with precision 18 and scale 0, so the column holds whole numbers only.
    ''' The Decimal field itself still accepts fractions, so a value such as 14.5 is stored here
    ''' as-is. Unlike CategoryId, AllowDBNull is True, so Nothing is a legitimate value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="IssueDays", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property IssueDays() As System.Nullable(Of Decimal)
        Get
            Return _issuedays
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _issuedays = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps to an int column that allows nulls; Nothing means no creating user was recorded.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _createdby
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _createdby = Value
        End Set
    End Property
    ''' <summary>
    ''' A datetime column with precision 23 and scale 3, meaning millisecond digits in the column
    ''' description. The DateTime field itself carries finer ticks than that.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _createdon
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _createdon = Value
        End Set
    End Property
    ''' <summary>
    ''' Same int shape as CreatedBy, but for the user who last changed the row.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As System.Nullable(Of Int32)
        Get
            Return _lastmodifyby
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _lastmodifyby = Value
        End Set
    End Property
    ''' <summary>
    ''' Same datetime shape as CreatedOn; the setter does not compare it with CreatedOn, so any
    ''' ordering of the two dates is accepted.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _lastmodifiedon
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _lastmodifiedon = Value
        End Set
    End Property
#End Region
#Region " Private Variables "
    ''' <summary>
    ''' These fields are the class's only state. Both the constructor and the setters write them
    ''' directly, so the two ways of building an instance produce identical objects.
    ''' </summary>
    Private _categoryid As System.Nullable(Of Decimal)
    Private _categoryname As String
    Private _issuedays As System.Nullable(Of Decimal)
    Private _createdby As System.Nullable(Of Int32)
    Private _createdon As System.Nullable(Of DateTime)
    Private _lastmodifyby As System.Nullable(Of Int32)
    Private _lastmodifiedon As System.Nullable(Of DateTime)
#End Region
End Class
End Namespace
