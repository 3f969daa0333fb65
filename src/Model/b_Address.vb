' Holds one address row as a mutable object. Each column is a private backing field paired with an
' Overridable property, and an AdDbColumnInfoAttribute on that property records the column's name,
' database type, declared size, nullability and key or foreign-key role. Values come in two ways:
' through the parameterless constructor followed by property sets, or through the 21-argument
' constructor, which fills every backing field in one step. Getters and setters only read and
' write their field, so nothing here checks, trims or defaults a value; the limits in the
' attributes are declared, not enforced. Instances share no state, and no call order is required.
Imports Pelravia.Bank.Model
Imports System.Data.Common

Namespace Model
''' <summary>
''' Everything AdEntity supplies is inherited; the members below add only the address columns. Every
''' property is Overridable, so a derived type can change how one column is read or written without
''' touching the others.
''' </summary>
Public Class b_Address
    Inherits AdEntity
    #Region "Constructors"

    ''' <summary>
    ''' Every String field starts as Nothing and every Nullable field starts without a value. A
    ''' freshly built instance therefore has no AddressId until one is assigned.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and twelve of them are Strings, many side by side: four address
    ''' lines, then pin code, country, email, two telephones and mobile. Swapping two of them
    ''' compiles without complaint and stores values in the wrong columns, and the same goes for
    ''' adjacent ids such as cityid and stateid. Named arguments at the call site guard against
    ''' that. Nothing passed for any argument is accepted and stored as is.
    ''' </summary>
    Public Sub New( _
        ByVal addressid As System.Nullable(Of Int32), _
        ByVal addressline1 As String, _
        ByVal addressline2 As String, _
        ByVal addressline3 As String, _
        ByVal addressline4 As String, _
        ByVal pincode As String, _
        ByVal country As String, _
        ByVal email As String, _
        ByVal telephone1 As String, _
        ByVal telephone2 As String, _
        ByVal mobile As String, _
        ByVal createdby As System.Nullable(Of Int32), _
        ByVal createdon As System.Nullable(Of DateTime), _
        ByVal lastmodifiedby As System.Nullable(Of Int32), _
        ByVal lastmodifiedon As System.Nullable(Of DateTime), _
        ByVal cityid As System.Nullable(Of Int32), _
        ByVal stateid As System.Nullable(Of Int32), _
        ByVal telex As String, _
        ByVal fax As String, _
        ByVal countryid As System.Nullable(Of Int32), _
        ByVal addressproofdoctypeid As System.Nullable(Of Int32)  _
    )
        ' These assignments go to the backing fields, not through the properties. A setter
        ' overridden in a derived type is therefore not run for values supplied here, and any
        ' logic in such an override would have to be repeated for this path.
        Me._AddressId = addressid
        Me._AddressLine1 = addressline1
        Me._AddressLine2 = addressline2
        Me._AddressLine3 = addressline3
        Me._AddressLine4 = addressline4
        Me._PinCode = pincode
        Me._Country = country
        Me._Email = email
        Me._Telephone1 = telephone1
        Me._Telephone2 = telephone2
        Me._Mobile = mobile
        ' The four audit values are stored exactly as passed. Nothing here stamps the current user
        ' or time, so the caller decides what CreatedBy, CreatedOn, LastModifiedBy and
        ' LastModifiedOn hold.
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        ' CityId, StateId and CountryId are set independently of each other and of the free-text
        ' Country string. Nothing in this class keeps a city consistent with its state, or the
        ' Country text consistent with CountryId.
        Me._CityId = cityid
        Me._StateId = stateid
        Me._Telex = telex
        Me._Fax = fax
        Me._CountryId = countryid
        Me._AddressProofDocTypeId = addressproofdoctypeid
    End Sub

    #End Region
    #Region "Model Properties"

    ''' <summary>
    ''' The type is Nullable even though the attribute declares the column not-null. This lets an
    ''' address that has not been saved yet exist with no key: HasValue stays False until a value is
    ''' assigned.
    ''' </summary>
    Private _AddressId As System.Nullable(Of Int32)
    ''' <summary>
    ''' The attribute marks AddressId as primary key, identity, auto-increment and read-only,
    ''' describing a value the database generates. The property still has a public setter and the
    ''' constructor still accepts it, so the read-only flag is only information for code that
    ''' inspects the attribute; it does not block assignment.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="AddressId" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := False _
        , IsIdentity:=True _
        , IsAutoIncrement:=True _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey:=True _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := True _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property AddressId() As System.Nullable(Of Int32)
        Get
            ' Callers must test HasValue before reading Value, because Value on an empty Nullable
            ' throws InvalidOperationException.
            Return Me._AddressId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Any Int32 is accepted here, including zero and negative numbers, and no check ties
            ' it to an existing row.
            Me._AddressId = value
        End Set
    End Property
    ''' <summary>
    ''' AddressLine1 maps to a varchar column that allows nulls, as do the other three address lines
    ''' that follow.
    ''' </summary>
    Private _AddressLine1 As String
    ''' <summary>
    ''' ColumnSize 100 is only the declared width. The setter never measures the string, so a
    ''' 150-character value is kept in memory unchanged, and the limit matters only where the value
    ''' is written to the database. The same holds for every String column below, each with its own
    ''' declared size.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="AddressLine1" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=100 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property AddressLine1() As String
        Get
            ' The getter returns Nothing when the instance was never given a value, so callers
            ' assembling an address should expect Nothing as well as text.
            Return Me._AddressLine1
        End Get
        Set(ByVal value As String)
            ' The reference is stored as given. Nothing and an empty string stay different values,
            ' so code testing for a missing line has to check both.
            Me._AddressLine1 = value
        End Set
    End Property
    Private _AddressLine2 As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="AddressLine2" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=100 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property AddressLine2() As String
        Get
            Return Me._AddressLine2
        End Get
        Set(ByVal value As String)
            Me._AddressLine2 = value
        End Set
    End Property
    Private _AddressLine3 As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="AddressLine3" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=100 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property AddressLine3() As String
        Get
            Return Me._AddressLine3
        End Get
        Set(ByVal value As String)
            Me._AddressLine3 = value
        End Set
    End Property
    Private _AddressLine4 As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="AddressLine4" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=100 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property AddressLine4() As String
        Get
            Return Me._AddressLine4
        End Get
        Set(ByVal value As String)
            Me._AddressLine4 = value
        End Set
    End Property
    ''' <summary>
    ''' PinCode is a String with a declared size of 25, not a number. Leading zeros and letters are
    ''' kept exactly as entered.
    ''' </summary>
    Private _PinCode As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="PinCode" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=25 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property PinCode() As String
        Get
            Return Me._PinCode
        End Get
        Set(ByVal value As String)
            Me._PinCode = value
        End Set
    End Property
    ''' <summary>
    ''' Country is free text declared at 100 characters and is separate from the numeric CountryId
    ''' further down. The two can disagree, and which one a caller reads decides which country it
    ''' sees.
    ''' </summary>
    Private _Country As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Country" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=100 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Country() As String
        Get
            Return Me._Country
        End Get
        Set(ByVal value As String)
            Me._Country = value
        End Set
    End Property
    ''' <summary>
    ''' Email can be any string, since no format check happens here; its declared width is 100.
    ''' </summary>
    Private _Email As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Email" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=100 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Email() As String
        Get
            Return Me._Email
        End Get
        Set(ByVal value As String)
            Me._Email = value
        End Set
    End Property
    ''' <summary>
    ''' Telephone1 and Telephone2 are each declared at 75 characters, while Mobile below is declared
    ''' at 20. A number that fits here may therefore exceed Mobile's declared size.
    ''' </summary>
    Private _Telephone1 As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Telephone1" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=75 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Telephone1() As String
        Get
            Return Me._Telephone1
        End Get
        Set(ByVal value As String)
            Me._Telephone1 = value
        End Set
    End Property
    Private _Telephone2 As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Telephone2" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=75 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Telephone2() As String
        Get
            Return Me._Telephone2
        End Get
        Set(ByVal value As String)
            Me._Telephone2 = value
        End Set
    End Property
    ''' <summary>
    ''' At 20 characters, Mobile has the smallest declared width of all the string columns in this
    ''' class.
    ''' </summary>
    Private _Mobile As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Mobile" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=20 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Mobile() As String
        Get
            Return Me._Mobile
        End Get
        Set(ByVal value As String)
            Me._Mobile = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy is a nullable Int32 with ColumnSize 4, the four bytes of an Int32, and SqlInt32 as
    ''' its provider type. The attribute names no referenced table, so it is not flagged as a
    ''' foreign key even though it holds an id.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="CreatedBy" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            ' The stored Nullable is returned as is; no default user is substituted when it is
            ' empty.
            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Using Nullable(Of DateTime) keeps an unset creation time distinct from any real date,
    ''' including DateTime.MinValue.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The provider type is SqlDateTime with precision 23 and scale 3, the SQL Server datetime
    ''' type. Its range is narrower than DateTime's and it rounds times to steps of about three
    ''' milliseconds. A DateTime outside that range, or with finer ticks, is kept exactly in memory
    ''' but cannot be stored unchanged in that type.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.DateTime _
        , ColumnDescription := Nothing _
        , ColumnName:="CreatedOn" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=8 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(DateTime) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=23 _
        , NumericScale :=3 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
        , CoreDbType  := "datetime" _
        )>  _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedBy mirrors CreatedBy in type and size. Nothing updates it when another property
    ''' changes, so a setter call does not record who made the change.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="LastModifiedBy" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedOn carries the same datetime metadata as CreatedOn. It is not refreshed
    ''' automatically, so after edits it keeps whatever value was last assigned.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.DateTime _
        , ColumnDescription := Nothing _
        , ColumnName:="LastModifiedOn" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=8 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(DateTime) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=23 _
        , NumericScale :=3 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
        , CoreDbType  := "datetime" _
        )>  _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute declares a foreign key to column CityId of g_City. The class holds only the
    ''' id, not the city row, and accepts any value whether or not such a city exists.
    ''' </summary>
    Private _CityId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="CityId" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := True _
        , FkColumnName := "CityId" _
        , FkTableName := "g_City" _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property CityId() As System.Nullable(Of Int32)
        Get
            ' The getter does no lookup or loading; it returns only the stored id.
            Return Me._CityId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CityId = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute declares a foreign key to StateId in g_State. As with CityId, the link exists
    ''' only in the attribute, and an id with no matching state is still accepted here.
    ''' </summary>
    Private _StateId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="StateId" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := True _
        , FkColumnName := "StateId" _
        , FkTableName := "g_State" _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property StateId() As System.Nullable(Of Int32)
        Get
            Return Me._StateId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._StateId = value
        End Set
    End Property
    ''' <summary>
    ''' Telex and Fax below share a declared width of 25 characters, the same as PinCode.
    ''' </summary>
    Private _Telex As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Telex" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=25 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Telex() As String
        Get
            Return Me._Telex
        End Get
        Set(ByVal value As String)
            Me._Telex = value
        End Set
    End Property
    Private _Fax As String
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.String _
        , ColumnDescription := Nothing _
        , ColumnName:="Fax" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=25 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(String) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := False _
        , FkColumnName := Nothing _
        , FkTableName := Nothing _
        , NumericPrecision :=255 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
        , CoreDbType  := "varchar" _
        )>  _
    Public Overridable Property Fax() As String
        Get
            Return Me._Fax
        End Get
        Set(ByVal value As String)
            Me._Fax = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute declares a foreign key to CountryId in g_Country. This id is held apart from
    ''' the Country text above and is not derived from it.
    ''' </summary>
    Private _CountryId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="CountryId" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := True _
        , FkColumnName := "CountryId" _
        , FkTableName := "g_Country" _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property CountryId() As System.Nullable(Of Int32)
        Get
            Return Me._CountryId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CountryId = value
        End Set
    End Property
    ''' <summary>
    ''' The property name differs from the referenced column: the attribute points to documentTypeId
    ''' in b_documentType. Code that matches foreign keys by name must read FkColumnName rather than
    ''' assume AddressProofDocTypeId.
    ''' </summary>
    Private _AddressProofDocTypeId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Like the other foreign keys it allows nulls, so an address can exist with no proof document
    ''' type at all.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType :=  DbType.Int32 _
        , ColumnDescription := Nothing _
        , ColumnName:="AddressProofDocTypeId" _
        , ColumnOrdinal:=0 _
        , ColumnSize:=4 _
        , IsUnique := False _
        , IsKey := False _
        , AllowDbNull := True _
        , IsIdentity := False _
        , IsAutoIncrement := False _
        , DataTypeName := Nothing _
        , DataType := GetType(Int32) _
        , IsPrimaryKey := False _
        , HasDefaultValue := False _
        , DefaultValue := Nothing _
        , IsReadOnly := False _
        , IsForeignKey := True _
        , FkColumnName := "documentTypeId" _
        , FkTableName := "b_documentType" _
        , NumericPrecision :=10 _
        , NumericScale :=255 _
        , ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
        , CoreDbType  := "int" _
        )>  _
    Public Overridable Property AddressProofDocTypeId() As System.Nullable(Of Int32)
        Get
            ' A caller wanting a plain Int32 must choose its own value for the empty case. For
            ' example, GetValueOrDefault() gives 0 when HasValue is False.
            Return Me._AddressProofDocTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Replacing this value touches no other field. Assigning Nothing leaves HasValue
            ' False.
            Me._AddressProofDocTypeId = value
        End Set
    End Property
    #End Region
End Class
End Namespace
