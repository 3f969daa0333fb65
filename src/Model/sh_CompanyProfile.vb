Imports System.Data.Common
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace Model
''' <summary>
''' Data holder for one company profile row. Each of its seven properties is backed by a private
''' field and starts as Nothing.
''' </summary>
Public Class sh_CompanyProfile

    ''' <summary>
    ''' Leaves every property Nothing; set them through the setters or use the full constructor
    ''' instead.
    ''' </summary>
    Public Sub New()

    End Sub 'New

    ''' <summary>
    ''' Takes one argument per property, in the order the fields are declared. Values are stored as
    ''' given, and the fields are set directly, so overridden setters do not run.
    ''' </summary>
    Public Sub New( _
                ByVal companyprofileid As System.Nullable(Of Int32), _
                    ByVal bankname As System.String, _
                    ByVal address As System.String, _
                    ByVal city As System.String, _
                    ByVal phoneno As System.String, _
                    ByVal email As System.String, _
                    ByVal onlinedate As System.Nullable(Of DateTime) _
            )

        Me._CompanyProfileId = companyprofileid
        Me._BankName = bankname
        Me._Address = address
        Me._City = city
        Me._PhoneNo = phoneno
        Me._Email = email
        Me._OnlineDate = onlinedate

    End Sub 'New
    ''' <summary>
    ''' The key is nullable, so a profile that has not been stored yet can carry no key at all.
    ''' </summary>
    Private _CompanyProfileId As System.Nullable(Of Int32)
    Private _BankName As System.String
    Private _Address As System.String
    Private _City As System.String
    Private _PhoneNo As System.String
    Private _Email As System.String
    ''' <summary>
    ''' Nullable(Of DateTime) keeps an absent date as Nothing rather than DateTime.MinValue.
    ''' </summary>
    Private _OnlineDate As System.Nullable(Of DateTime)


    ''' <summary>
    ''' The attribute marks the key as identity, auto-increment, primary key and read-only, with
    ''' AllowDbNull False. Every other column in this class is recorded as allowing NULL.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CompanyProfileId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
         IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), _
         IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
   Public Overridable Property CompanyProfileId() As System.Nullable(Of Int32)
        Get
            Return Me._CompanyProfileId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CompanyProfileId = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute records a varchar column of size 100 that allows NULL, so Nothing is a valid
    ''' value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BankName", _
        ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
   Public Overridable Property BankName() As System.String
        Get
            Return Me._BankName
        End Get
        Set(ByVal value As System.String)
            Me._BankName = value
        End Set
    End Property


    ''' <summary>
    ''' Same recorded size and nullability as BankName.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address", _
        ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
   Public Overridable Property Address() As System.String
        Get
            Return Me._Address
        End Get
        Set(ByVal value As System.String)
            Me._Address = value
        End Set
    End Property


    ''' <summary>
    ''' City, PhoneNo and Email are all recorded as varchar columns of size 50 that allow NULL.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="City", _
        ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
   Public Overridable Property City() As System.String
        Get
            Return Me._City
        End Get
        Set(ByVal value As System.String)
            Me._City = value
        End Set
    End Property


    ''' <summary>
    ''' Held as a string, so any formatting of the number is kept exactly as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PhoneNo", _
        ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
   Public Overridable Property PhoneNo() As System.String
        Get
            Return Me._PhoneNo
        End Get
        Set(ByVal value As System.String)
            Me._PhoneNo = value
        End Set
    End Property


    ''' <summary>
    ''' Stored as given; the setter does no format check.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Email", _
        ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
   Public Overridable Property Email() As System.String
        Get
            Return Me._Email
        End Get
        Set(ByVal value As System.String)
            Me._Email = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute records a datetime column of 8 bytes with precision 23 and scale 3, and
    ''' Nothing stands for a NULL date.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="OnlineDate", _
        ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
         NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
   Public Overridable Property OnlineDate() As System.Nullable(Of DateTime)
        Get
            Return Me._OnlineDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._OnlineDate = value
        End Set
    End Property


End Class 'sh_CompanyProfile
End Namespace
