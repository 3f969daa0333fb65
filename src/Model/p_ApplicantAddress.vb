' Represents one address-and-phone row belonging to an applicant, with nullable fields behind
' plain Overridable properties. Each property carries an AdDbColumnInfo attribute that describes
' its database column: the column name, the DbType and SQL Server provider type, the maximum size,
' nullability, key and identity flags, and, for the two foreign keys, the referenced table and
' column. The attributes only describe the mapping, and the getters and setters store and return
' values without checks. Objects are either created empty and filled through the setters, or built
' in one step through the positional constructor.
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' Unlike p_Applicant, this class has no base type, and its persistence details live entirely in
''' the per-property attributes.
''' </summary>
Public Class p_ApplicantAddress

#Region "Primitive Properties"

    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only, so
    ''' its value comes from the database. The Int32? type lets an object that has no generated
    ''' value yet hold Nothing, even though the column itself is declared AllowDbNull:=False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ApplicantAddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property ApplicantAddressId() As System.Int32?
        Get
            Return _ApplicantAddressId
        End Get
        Set(ByVal value As System.Int32?)
            _ApplicantAddressId = value
        End Set
    End Property
    Private _ApplicantAddressId As System.Int32?

    ''' <summary>
    ''' Declared as a foreign key into p_Applicant.ApplicantId, linking each address row to its
    ''' applicant. The column is declared non-nullable, so a row saved with Nothing here would
    ''' contradict that declaration.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ApplicantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ApplicantId", FkTableName:="p_Applicant", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property ApplicantId() As System.Int32?
        Get
            Return _ApplicantId
        End Get
        Set(ByVal value As System.Int32?)
            _ApplicantId = value
        End Set
    End Property
    Private _ApplicantId As System.Int32?

    ''' <summary>
    ''' A second foreign key, into p_ApplicantAddressType.ApplicantAddressTypeId, which is also
    ''' declared non-nullable. Neither foreign key is marked unique, so the metadata allows several
    ''' rows for one applicant, including rows with the same type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ApplicantAddressTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ApplicantAddressTypeId", FkTableName:="p_ApplicantAddressType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property ApplicantAddressTypeId() As System.Int32?
        Get
            Return _ApplicantAddressTypeId
        End Get
        Set(ByVal value As System.Int32?)
            _ApplicantAddressTypeId = value
        End Set
    End Property
    Private _ApplicantAddressTypeId As System.Int32?

    ''' <summary>
    ''' Address1 to Address5 are five independent nullable varchar columns, each declared with
    ''' ColumnSize:=255. The property does not truncate or reject longer text, so length is not
    ''' checked at this level.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address1", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Address1() As System.String
        Get
            Return _Address1
        End Get
        Set(ByVal value As System.String)
            _Address1 = value
        End Set
    End Property
    Private _Address1 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address2", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Address2() As System.String
        Get
            Return _Address2
        End Get
        Set(ByVal value As System.String)
            _Address2 = value
        End Set
    End Property
    Private _Address2 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address3", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Address3() As System.String
        Get
            Return _Address3
        End Get
        Set(ByVal value As System.String)
            _Address3 = value
        End Set
    End Property
    Private _Address3 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address4", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Address4() As System.String
        Get
            Return _Address4
        End Get
        Set(ByVal value As System.String)
            _Address4 = value
        End Set
    End Property
    Private _Address4 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address5", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Address5() As System.String
        Get
            Return _Address5
        End Get
        Set(ByVal value As System.String)
            _Address5 = value
        End Set
    End Property
    Private _Address5 As System.String

    ''' <summary>
    ''' PhoneNo1 to PhoneNo4 are nullable varchar columns limited to 100 characters. Because they
    ''' are kept as strings rather than numbers, leading zeros, spaces and symbols such as + are
    ''' kept exactly as entered.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PhoneNo1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property PhoneNo1() As System.String
        Get
            Return _PhoneNo1
        End Get
        Set(ByVal value As System.String)
            _PhoneNo1 = value
        End Set
    End Property
    Private _PhoneNo1 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PhoneNo2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property PhoneNo2() As System.String
        Get
            Return _PhoneNo2
        End Get
        Set(ByVal value As System.String)
            _PhoneNo2 = value
        End Set
    End Property
    Private _PhoneNo2 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PhoneNo3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property PhoneNo3() As System.String
        Get
            Return _PhoneNo3
        End Get
        Set(ByVal value As System.String)
            _PhoneNo3 = value
        End Set
    End Property
    Private _PhoneNo3 As System.String

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PhoneNo4", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property PhoneNo4() As System.String
        Get
            Return _PhoneNo4
        End Get
        Set(ByVal value As System.String)
            _PhoneNo4 = value
        End Set
    End Property
    Private _PhoneNo4 As System.String

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are nullable int columns with no foreign-key metadata, so the
    ''' attribute does not tie them to any table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As System.Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Int32?)
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As System.Int32?

    ''' <summary>
    ''' This is the only column in the class marked HasDefaultValue:=True. The in-memory property
    ''' still starts as Nothing, and nothing in this class applies the default.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As System.DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.DateTime?)
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As System.DateTime?

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As System.Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Int32?)
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As System.Int32?

    ''' <summary>
    ''' Unlike CreatedOn, this column declares no default, so a value has to be assigned here for
    ''' one to be stored.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As System.DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.DateTime?)
            _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As System.DateTime?

#End Region


    ''' <summary>
    ''' Leaves every field Nothing. The three non-nullable key columns need values set before the
    ''' object matches its column declarations.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Takes all sixteen values positionally in declaration order. The parameters repeat the
    ''' property names in lower case, and because Visual Basic ignores case, each one hides its
    ''' property here, so the assignments go to the backing fields. A value passed for
    ''' applicantaddressid is stored even though the column is declared identity and read-only,
    ''' because the constructor does not enforce that metadata.
    ''' </summary>
    Public Sub New(ByVal applicantaddressid As System.Int32?, ByVal applicantid As System.Int32?, ByVal applicantaddresstypeid As System.Int32?, ByVal address1 As System.String, ByVal address2 As System.String, ByVal address3 As System.String, ByVal address4 As System.String, ByVal address5 As System.String, ByVal phoneno1 As System.String, ByVal phoneno2 As System.String, ByVal phoneno3 As System.String, ByVal phoneno4 As System.String, ByVal createdby As System.Int32?, ByVal createdon As System.DateTime?, ByVal lastmodifiedby As System.Int32?, ByVal lastmodifiedon As System.DateTime?)
        _ApplicantAddressId = applicantaddressid
        _ApplicantId = applicantid
        _ApplicantAddressTypeId = applicantaddresstypeid
        ' The five address lines and four phone numbers all share the String type. Arguments
        ' passed in the wrong order therefore compile and are silently stored under the wrong
        ' columns.
        _Address1 = address1
        _Address2 = address2
        _Address3 = address3
        _Address4 = address4
        _Address5 = address5
        _PhoneNo1 = phoneno1
        _PhoneNo2 = phoneno2
        _PhoneNo3 = phoneno3
        _PhoneNo4 = phoneno4
        ' Audit values are taken exactly as given, and the constructor sets no timestamps itself,
        ' so CreatedOn is Nothing unless a value is passed.
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


End Class
End Namespace
