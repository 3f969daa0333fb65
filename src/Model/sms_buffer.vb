' Holds one row of the SMS buffer table as a plain data object: a key, a destination phone number
' as text, the message body and an attempt count. Each private field backs one Overridable
' property, and each property carries AdDbColumnInfo metadata giving the column name, database
' type, size and nullability. Objects are built empty and filled through the setters, or filled at
' once by the four-argument constructor.
Namespace Model
Public Class sms_buffer
    Private _bufferId As Nullable(Of Integer)

    Private _phoneNo As String

    Private _message As String

    Private _noOfAttempts As Nullable(Of Integer)

    ''' <summary>
    ''' Leaves every field Nothing, so an object made this way has no key, number, message or
    ''' attempt count until its setters run.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the four arguments into the fields as given, with no checks; passing Nothing for
    ''' bufferid leaves the key unset.
    ''' </summary>
    Public Sub New(ByVal bufferid As Nullable(Of Integer), ByVal phoneno As String, ByVal message As String, ByVal noofattempts As Nullable(Of Integer))
        _bufferId = bufferid
        _phoneNo = phoneno
        _message = message
        _noOfAttempts = noofattempts
    End Sub

    ''' <summary>
    ''' The metadata marks this column as an identity, auto-increment primary key and read-only, so
    ''' the database produces its value; the Nullable type lets an object not yet stored hold
    ''' Nothing here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="bufferId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property bufferId() As Nullable(Of Integer)
        Get
            Return _bufferId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _bufferId = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as varchar of up to 50 characters with nulls allowed, so the number keeps any
    ''' formatting such as a leading zero or plus sign, unlike the numeric phoneNo column in
    ''' sms_log.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="phoneNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property phoneNo() As String
        Get
            Return _phoneNo
        End Get
        Set(ByVal value As String)
            _phoneNo = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="message", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata disallows null in this int column while the property accepts Nothing, so a
    ''' count has to be set before the row is written.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="noOfAttempts", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property noOfAttempts() As Nullable(Of Integer)
        Get
            Return _noOfAttempts
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _noOfAttempts = value
        End Set
    End Property

End Class
End Namespace
