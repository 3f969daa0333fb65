' Holds one currency row as a plain in-memory object: fourteen nullable or string fields, each
' exposed through a property that returns or stores it without checks or conversions. Each
' property carries an AdDbColumnInfo attribute that records the column name, data type, size,
' nullability and key flags, for whatever code reads this metadata to map the object to a table.
' An instance can start empty, with every field Nothing, or be filled in one step through the
' positional constructor. After that, callers read and write the properties in any order, since no
' property depends on another.
Imports Pelravia.Bank.Model
Namespace Model
''' <summary>
''' Inherits AdEntity, so it can be passed wherever that base type is expected. Every property is
''' Overridable, so a derived type can replace any getter or setter.
''' </summary>
Public Class tr_Currency
    Inherits AdEntity
    ' Methods
#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at Nothing, including the key and the string fields. This suits code that
    ''' creates the object first and then sets properties one at a time.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are copied by position into the matching fields in declaration order, and none is
    ''' validated or defaulted. Several parameters share the type Nullable(Of Integer) (currencyid,
    ''' ratemultifactor, decimal, basedays, createdby, lastmodifyby), so passing two of them in
    ''' swapped order still compiles and silently stores the wrong values.
    ''' </summary>
    Public Sub New(ByVal currencyid As Nullable(Of Integer), ByVal currencycode As String, ByVal currencydescription As String, ByVal ratemultifactor As Nullable(Of Integer), ByVal [decimal] As Nullable(Of Integer), ByVal basedays As Nullable(Of Integer), ByVal isdomestic As Nullable(Of Boolean), ByVal istradingallowed As Nullable(Of Boolean), ByVal ispairing As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal msrepl_tran_version As Nullable(Of System.Guid))
        ' Runs the AdEntity constructor before any field of this class is assigned.
        MyBase.New()
        Me._CurrencyId = currencyid
        Me._CurrencyCode = currencycode
        Me._CurrencyDescription = currencydescription
        Me._RateMultiFactor = ratemultifactor
        ' The brackets escape the Decimal keyword so that it can serve as a parameter and property
        ' name; the value is an integer, not a Decimal.
        Me._Decimal = [decimal]
        Me._BaseDays = basedays
        Me._IsDomestic = isdomestic
        Me._IsTradingAllowed = istradingallowed
        Me._IsPairing = ispairing
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
        ' The parameter has the same name as the property, so the Me._ prefix is what makes this
        ' line write the backing field.
        Me._msrepl_tran_version = msrepl_tran_version
    End Sub
#End Region 'Constructors
#Region "Properties"
    ''' <summary>
    ''' The attribute marks CurrencyId as identity, auto-increment, primary key and read-only, with
    ''' AllowDbNull False. The property still has a public setter and accepts Nothing, so an object
    ''' built with the parameterless constructor has no key until one is assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CurrencyId() As Nullable(Of Integer)
        Get
            Return _CurrencyId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CurrencyId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata gives CurrencyCode an nvarchar column of size 128 with AllowDbNull False. The
    ''' setter stores any string, including Nothing or a longer one, so length and presence are not
    ''' enforced within this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="CurrencyCode", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
    Public Overridable Property CurrencyCode() As String
        Get
            Return _CurrencyCode
        End Get
        Set(ByVal value As String)
            _CurrencyCode = value
        End Set
    End Property


    ''' <summary>
    ''' Unlike CurrencyCode, this column is recorded as varchar, size 200, and nullable. Nothing is
    ''' therefore a value the metadata allows.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="CurrencyDescription", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CurrencyDescription() As String
        Get
            Return _CurrencyDescription
        End Get
        Set(ByVal value As String)
            _CurrencyDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as a nullable Int32 with no range check, so zero or a negative number is kept as
    ''' given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RateMultiFactor", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property RateMultiFactor() As Nullable(Of Integer)
        Get
            Return _RateMultiFactor
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _RateMultiFactor = value
        End Set
    End Property

    ''' <summary>
    ''' The property name must stay bracketed wherever it is declared; callers can use it as
    ''' obj.Decimal without brackets.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Decimal", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property [Decimal]() As Nullable(Of Integer)
        Get
            Return _Decimal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Decimal = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BaseDays", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BaseDays() As Nullable(Of Integer)
        Get
            Return _BaseDays
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BaseDays = value
        End Set
    End Property

    ''' <summary>
    ''' IsDomestic is the only one of the three flag columns marked AllowDbNull False. Its type is
    ''' still Nullable(Of Boolean), though, so an unset instance carries Nothing here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsDomestic", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsDomestic() As Nullable(Of Boolean)
        Get
            Return _IsDomestic
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsDomestic = value
        End Set
    End Property

    ''' <summary>
    ''' Marked nullable in the metadata, so Nothing is distinct from False here. Callers testing the
    ''' flag need to handle all three states.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsTradingAllowed", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsTradingAllowed() As Nullable(Of Boolean)
        Get
            Return _IsTradingAllowed
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsTradingAllowed = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsPairing", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsPairing() As Nullable(Of Boolean)
        Get
            Return _IsPairing
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsPairing = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata records a datetime column with NumericPrecision 23 and NumericScale 3. The
    ''' property itself keeps the full .NET DateTime value it is given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Spelled LastModifyBy here, while the mapping entity names its matching column
    ''' LastModifiedBy; the ColumnName in each attribute follows its own property name.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifyBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' The only Guid column here, with AllowDbNull False and HasDefaultValue True in the metadata.
    ''' Like every other field, it stays Nothing until it is set or passed to the constructor.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Guid, ColumnDescription:=Nothing, ColumnName:="msrepl_tran_version", ColumnOrdinal:=0, ColumnSize:=16, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Guid), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid), CoreDbType:="uniqueidentifier")> _
    Public Overridable Property msrepl_tran_version() As Nullable(Of Guid)
        Get
            Return _msrepl_tran_version
        End Get
        Set(ByVal value As Nullable(Of Guid))
            _msrepl_tran_version = value
        End Set
    End Property

#End Region 'Properties
#Region "Private fields"
    ''' <summary>
    ''' Backing fields for the properties above. Each starts as Nothing, and only the constructor
    ''' and the setters write them.
    ''' </summary>
    Private _CurrencyId As Nullable(Of Integer)
    Private _CurrencyCode As String
    Private _CurrencyDescription As String
    Private _RateMultiFactor As Nullable(Of Integer)
    Private _Decimal As Nullable(Of Integer)
    Private _BaseDays As Nullable(Of Integer)
    Private _IsDomestic As Nullable(Of Boolean)
    Private _IsTradingAllowed As Nullable(Of Boolean)
    Private _IsPairing As Nullable(Of Boolean)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifyBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    Private _msrepl_tran_version As Nullable(Of Guid)
#End Region
End Class
End Namespace
