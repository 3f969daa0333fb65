' Holds one row of the SMS log table as a plain data object: a key, the phone number as a number,
' the message text, an entry time and a failure flag. Each private field backs one Overridable
' property whose AdDbColumnInfo metadata gives the column name, database type, size and
' nullability. Objects are built empty and filled through the setters, or filled at once by the
' five-argument constructor; the metadata marks no foreign key, so nothing here ties a log row to
' a buffer row.
Namespace Model
Public Class sms_log
    Private _logId As Nullable(Of Integer)

    Private _phoneNo As Nullable(Of Decimal)

    Private _message As String

    Private _entrytime As Nullable(Of DateTime)

    Private _isFailed As Nullable(Of Boolean)

    ''' <summary>
    ''' Leaves all five fields Nothing until the setters fill them.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Assigns the five arguments straight to the fields without checks; phoneno must already be a
    ''' Decimal, so a phone number held as text has to be converted by the caller.
    ''' </summary>
    Public Sub New(ByVal logid As Nullable(Of Integer), ByVal phoneno As Nullable(Of Decimal), ByVal message As String, ByVal entrytime As Nullable(Of DateTime), ByVal isfailed As Nullable(Of Boolean))
        _logId = logid
        _phoneNo = phoneno
        _message = message
        _entrytime = entrytime
        _isFailed = isfailed
    End Sub

    ''' <summary>
    ''' Identity, auto-increment and read-only per the metadata, so the database assigns the key,
    ''' and the Nullable type lets an unsaved object carry Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="logId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property logId() As Nullable(Of Integer)
        Get
            Return _logId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _logId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared numeric with precision 18 and scale 0, so it holds whole numbers of up to 18
    ''' digits; a number written 0123456789 is kept as 123456789, losing the leading zero and any
    ''' plus sign that the string phoneNo in sms_buffer can keep.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="phoneNo", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property phoneNo() As Nullable(Of Decimal)
        Get
            Return _phoneNo
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _phoneNo = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the message column in sms_buffer, this varchar(4000) column disallows null, so a log
    ''' row needs message text, even if it is empty.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="message", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

    ''' <summary>
    ''' A datetime column with scale 3, so times are kept to at most three fractional-second digits;
    ''' the property is Nullable even though the column disallows null.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="entrytime", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property entrytime() As Nullable(Of DateTime)
        Get
            Return _entrytime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _entrytime = value
        End Set
    End Property

    ''' <summary>
    ''' Maps to a bit column that disallows null, so the flag must be True or False when the row is
    ''' written, while the property starts as Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.[Boolean], ColumnDescription:="", ColumnName:="isFailed", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property isFailed() As Nullable(Of Boolean)
        Get
            Return _isFailed
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _isFailed = value
        End Set
    End Property

End Class
End Namespace
