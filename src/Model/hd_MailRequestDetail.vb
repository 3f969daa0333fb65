' Holds one row of the hd_MailRequestDetail table as four properties, each over a private field
' and tagged with a description of its database column. The data access class reads and writes
' these properties by name. Its reflection helpers look up a table column for every public
' property, so renaming or adding a property without a matching column makes them fail. A property
' left as Nothing means "no value": Insert sends DBNull, Update leaves that column out of its SET
' list, and BuildList leaves it Nothing when the column is DBNull.
Namespace Model
''' <summary>
''' Represents a hd_MailRequestDetail object.
''' </summary> 
Public Class hd_MailRequestDetail

#Region " Constructors "
    ''' <summary>
    ''' Creates an instance of the <see cref="hd_MailRequestDetail"/> class.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Creates an instance of the <see cref="hd_MailRequestDetail"/> class.
    ''' </summary>
    Public Sub New(ByVal mailrequestdetailid As Nullable(Of Integer), ByVal mailrequestid As Nullable(Of Integer), ByVal param As String, ByVal value As String)
        ' The values are stored as given; passing Nothing for an ID keeps it without a value
        ' rather than zero.
        _MailRequestDetailId = mailrequestdetailid
        _MailRequestId = mailrequestid
        _Param = param
        _Value = value
    End Sub
#End Region

#Region " Public Properties "

    ''' <summary>
    ''' This is nullable so an unsaved record can exist before the database assigns the identity.
    ''' Insert never sends it, and returns the new key only through its ByRef argument, so this
    ''' field stays unset after Insert. Update and Delete use it in their default WHERE clause.
    ''' </summary>
    Private _MailRequestDetailId As Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MailRequestDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MailRequestDetailId() As Nullable(Of Integer)
        Get
            Return _MailRequestDetailId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _MailRequestDetailId = Value
        End Set
    End Property

    ''' <summary>
    ''' On Update, Nothing omits this column, while Integer.MinValue is written as DBNull; for
    ''' example, setting it to -2147483648 clears the stored value.
    ''' </summary>
    Private _MailRequestId As Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MailRequestId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MailRequestId() As Nullable(Of Integer)
        Get
            Return _MailRequestId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _MailRequestId = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty string is not Nothing, so Update writes it; only Nothing leaves the column
    ''' unchanged.
    ''' </summary>
    Private _Param As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Param", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Param() As String
        Get
            Return _Param
        End Get
        Set(ByVal value As String)
            _Param = Value
        End Set
    End Property

    ''' <summary>
    ''' The same Nothing rules as Param apply: it is sent as DBNull on Insert and skipped by Update.
    ''' </summary>
    Private _Value As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Value", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = Value
        End Set
    End Property

#End Region

End Class
End Namespace
