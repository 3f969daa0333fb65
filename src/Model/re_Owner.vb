#Region "Namespace"

Imports Pelravia.Practices.EnterpriseLibrary.Data.Aspects

#End Region

Namespace Model
''' <summary>
''' Holds one owner record as seven properties that re_OwnerDalc reads and writes, one per column of
''' the re_Owner table. Value fields are Nullable and strings may be Nothing, which the data layer
''' reads as "not set": Update leaves such columns out, Insert and the reader map them to and from
''' NULL. Each property carries an AdDbColumnInfo attribute recording the column's type, size,
''' nullability and key flags. The parameterless constructor is what BuildList and ToListOfObjects
''' use before filling properties one by one; the full constructor sets all seven at once.
''' </summary>
Public Class re_Owner

#Region "Constructors"


    ''' <summary>
    ''' Leaves every property Nothing, which the data layer's readers rely on for columns that come
    ''' back as DBNull.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its backing field without checks, so Nothing arguments produce
    ''' properties that Update will skip.
    ''' </summary>
    Public Sub New(ByVal ownerid As System.Nullable(Of Int32), ByVal name As String, ByVal address1 As String, ByVal address2 As String, ByVal address3 As String, ByVal startdate As System.Nullable(Of DateTime), ByVal amcexpirydate As System.Nullable(Of DateTime))
        MyBase.New()

        Me._OwnerId = ownerid
        Me._Name = name
        Me._Address1 = address1
        Me._Address2 = address2
        Me._Address3 = address3
        Me._StartDate = startdate
        Me._AMCExpiryDate = amcexpirydate

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Key of the row; the attribute marks it as the identity primary key, and Insert never sends
    ''' it, leaving the database to assign it. Update and Delete without criteria match rows on this
    ''' value.
    ''' </summary>
    Private _OwnerId As System.Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OwnerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OwnerId() As System.Nullable(Of Int32)
        Get
            Return _OwnerId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _OwnerId = Value
        End Set
    End Property


    ''' <summary>
    ''' The attribute records Name as not allowing NULL; Insert still binds DBNull when it is
    ''' Nothing, while Update simply leaves the column unchanged.
    ''' </summary>
    Private _Name As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property


    ''' <summary>
    ''' The three address lines share one shape: up to 500 characters, NULL allowed, and an empty
    ''' string is stored as empty rather than NULL.
    ''' </summary>
    Private _Address1 As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address1", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address1() As String
        Get
            Return _Address1
        End Get
        Set(ByVal Value As String)
            _Address1 = Value
        End Set
    End Property


    Private _Address2 As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address2", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address2() As String
        Get
            Return _Address2
        End Get
        Set(ByVal Value As String)
            _Address2 = Value
        End Set
    End Property


    Private _Address3 As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address3", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address3() As String
        Get
            Return _Address3
        End Get
        Set(ByVal Value As String)
            _Address3 = Value
        End Set
    End Property


    ''' <summary>
    ''' The attribute records StartDate as not allowing NULL, yet Insert and Update both send NULL
    ''' when the value is DateTime.MinValue, and Insert also does so when it is Nothing.
    ''' </summary>
    Private _StartDate As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="StartDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property StartDate() As System.Nullable(Of DateTime)
        Get
            Return _StartDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _StartDate = Value
        End Set
    End Property


    ''' <summary>
    ''' Same date handling as StartDate, with NULL allowed for this column per its attribute;
    ''' MinValue clears the stored date on Update.
    ''' </summary>
    Private _AMCExpiryDate As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="AMCExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property AMCExpiryDate() As System.Nullable(Of DateTime)
        Get
            Return _AMCExpiryDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _AMCExpiryDate = Value
        End Set
    End Property

#End Region

End Class
End Namespace
