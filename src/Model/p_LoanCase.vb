' Holds one loan case record in memory as a flat set of nullable fields. Each field is exposed
' through an Overridable property whose getter and setter only read and write it, with no checks.
' Every property carries an AdDbColumnInfoAttribute that states the matching column's name,
' database type, size, nullability, identity, primary-key and foreign-key facts. An instance is
' either created empty and filled through the setters, or built in one step by the constructor
' that takes every value in declaration order. No member depends on another, so setters may be
' called in any order.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace Model

''' <summary>
''' Value-type columns use Nullable(Of T), so a field can represent a database null as Nothing.
''' String columns get the same effect from a Nothing reference. Because every property is
''' Overridable, a subclass can replace any getter or setter.
''' </summary>
Public Class p_LoanCase

#Region " Properties. "

    ''' <summary>
    ''' Starts as Nothing on a new instance. The attribute marks the column as identity,
    ''' auto-increment and read-only, which means the database numbers it rather than the code that
    ''' creates the record.
    ''' </summary>
    Private _LoanCaseId As System.Nullable(Of Int32)
    ''' <summary>
    ''' This is the only attribute in this class with IsPrimaryKey True. AllowDbNull is False here
    ''' while the property is Nullable(Of Int32), so Nothing is a valid in-memory state even though
    ''' the column itself is declared never to hold null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="LoanCaseId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property LoanCaseId() As System.Nullable(Of Int32)
        Get
            ' Returns Nothing until a caller or the full constructor supplies a key.
            Return _LoanCaseId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            ' Nothing guards this assignment: the IsReadOnly flag exists only as attribute
            ' metadata, so any caller can overwrite the key, including with Nothing.
            _LoanCaseId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to the SchemePurposeId column of p_SchemePurpose, declared non-null. Nothing
    ''' here means the reference has not been set yet.
    ''' </summary>
    Private _SchemePurposeId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="SchemePurposeId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="SchemePurposeId", FkTableName:="p_SchemePurpose", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property SchemePurposeId() As System.Nullable(Of Int32)
        Get
            Return _SchemePurposeId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _SchemePurposeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to p_Applicant.ApplicantId, declared non-null. As with the other required keys,
    ''' the setter accepts Nothing without complaint.
    ''' </summary>
    Private _ApplicantId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="ApplicantId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="ApplicantId", FkTableName:="p_Applicant", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property ApplicantId() As System.Nullable(Of Int32)
        Get
            Return _ApplicantId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _ApplicantId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to g_OrgElement.OrgElementId. The referenced table has a g_ prefix, while the
    ''' other keys in this class point at p_ tables.
    ''' </summary>
    Private _OrgElementId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _OrgElementId = Value
        End Set
    End Property

    ''' <summary>
    ''' Required varchar column of at most 50 characters, per its attribute. The setter stores any
    ''' length, so a 60-character value stays whole in memory; the limit only applies where the
    ''' column itself is written.
    ''' </summary>
    Private _LoanCaseNo As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
    ColumnDescription:="", ColumnName:="LoanCaseNo", ColumnOrdinal:=0, ColumnSize:=50, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property LoanCaseNo() As String
        Get
            Return _LoanCaseNo
        End Get
        Set(ByVal Value As String)
            _LoanCaseNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Required datetime column. Because it is mapped to Nullable(Of DateTime), an unset date is
    ''' Nothing rather than DateTime.MinValue.
    ''' </summary>
    Private _ApplicationDate As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", ColumnName:="ApplicationDate", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
    NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property ApplicationDate() As System.Nullable(Of DateTime)
        Get
            Return _ApplicationDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _ApplicationDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as SQL money with SqlMoney as the provider type, but held as Decimal. Money keeps
    ''' four decimal places, so a value such as 1000.12345 carries more precision than the column
    ''' can store.
    ''' </summary>
    Private _LoanAmount As System.Nullable(Of Decimal)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, _
    ColumnDescription:="", ColumnName:="LoanAmount", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
    CoreDbType:="money")> _
    Public Overridable Property LoanAmount() As System.Nullable(Of Decimal)
        Get
            Return _LoanAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _LoanAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional whole number with no default. No range check here stops zero or negative values.
    ''' </summary>
    Private _Tenor As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="Tenor", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property Tenor() As System.Nullable(Of Int32)
        Get
            Return _Tenor
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _Tenor = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as Int32 rather than Decimal, so a fractional rate cannot be stored. Under Option
    ''' Strict On a Decimal must be converted explicitly, and CInt rounds half to even: 7.5 becomes
    ''' 8 and 6.5 becomes 6.
    ''' </summary>
    Private _InterestRate As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property InterestRate() As System.Nullable(Of Int32)
        Get
            Return _InterestRate
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _InterestRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional integer with no declared default. Nothing means no value was given, which is
    ''' distinct from 0.
    ''' </summary>
    Private _GracePeriod As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="GracePeriod", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property GracePeriod() As System.Nullable(Of Int32)
        Get
            Return _GracePeriod
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _GracePeriod = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional free text. The 255-character limit is stated only by the attribute, not enforced by
    ''' the setter.
    ''' </summary>
    Private _Securities As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
    ColumnDescription:="", ColumnName:="Securities", ColumnOrdinal:=0, ColumnSize:=255, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Securities() As String
        Get
            Return _Securities
        End Get
        Set(ByVal Value As String)
            _Securities = Value
        End Set
    End Property

    ''' <summary>
    ''' The only nullable foreign key in this class, pointing at p_Schedule.ScheduleId. A loan case
    ''' can therefore be held with no schedule linked.
    ''' </summary>
    Private _ScheduleId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="ScheduleId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="ScheduleId", FkTableName:="p_Schedule", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property ScheduleId() As System.Nullable(Of Int32)
        Get
            Return _ScheduleId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _ScheduleId = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional varchar(255) text with the same shape as Securities.
    ''' </summary>
    Private _Remarks As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
    ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Required integer column. Its codes are not defined in this class, and the setter accepts any
    ''' Int32.
    ''' </summary>
    Private _Status As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property Status() As System.Nullable(Of Int32)
        Get
            Return _Status
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional money amount. This field and the next two decimal fields are stored independently;
    ''' no code here relates them to LoanAmount or to each other.
    ''' </summary>
    Private _CapitalInvestment As System.Nullable(Of Decimal)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, _
    ColumnDescription:="", ColumnName:="CapitalInvestment", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
    CoreDbType:="money")> _
    Public Overridable Property CapitalInvestment() As System.Nullable(Of Decimal)
        Get
            Return _CapitalInvestment
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _CapitalInvestment = Value
        End Set
    End Property

    Private _OperatingCapital As System.Nullable(Of Decimal)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, _
    ColumnDescription:="", ColumnName:="OperatingCapital", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
    CoreDbType:="money")> _
    Public Overridable Property OperatingCapital() As System.Nullable(Of Decimal)
        Get
            Return _OperatingCapital
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _OperatingCapital = Value
        End Set
    End Property

    Private _OwnerContribution As System.Nullable(Of Decimal)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, _
    ColumnDescription:="", ColumnName:="OwnerContribution", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
    CoreDbType:="money")> _
    Public Overridable Property OwnerContribution() As System.Nullable(Of Decimal)
        Get
            Return _OwnerContribution
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _OwnerContribution = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit field supplied by callers; nothing in this class fills it automatically.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The only attribute in this class with HasDefaultValue True. Its DefaultValue is the Integer
    ''' 0 although the property is DateTime, and the class never applies that default, so a new
    ''' instance still holds Nothing.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, _
    DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
    NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Pairs with LastModifiedOn. Both are optional and change only through their setters or the
    ''' full constructor.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
    NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

#Region " Constructors. "

    ''' <summary>
    ''' Leaves every field at Nothing, including the key, which fits a record whose identity has not
    ''' been assigned yet. Callers then fill the fields through the setters.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Parameters follow property declaration order, and many share a type. Swapping two arguments
    ''' such as tenor and interestrate, both Nullable(Of Int32), compiles and silently stores each
    ''' value in the other field.
    ''' </summary>
    Sub New _
    ( _
        ByVal loancaseid As System.Nullable(Of Int32), _
        ByVal schemepurposeid As System.Nullable(Of Int32), _
        ByVal applicantid As System.Nullable(Of Int32), _
        ByVal orgelementid As System.Nullable(Of Int32), _
        ByVal loancaseno As String, _
        ByVal applicationdate As System.Nullable(Of DateTime), _
        ByVal loanamount As System.Nullable(Of Decimal), _
        ByVal tenor As System.Nullable(Of Int32), _
        ByVal interestrate As System.Nullable(Of Int32), _
        ByVal graceperiod As System.Nullable(Of Int32), _
        ByVal securities As String, _
        ByVal scheduleid As System.Nullable(Of Int32), _
        ByVal remarks As String, _
        ByVal status As System.Nullable(Of Int32), _
        ByVal capitalinvestment As System.Nullable(Of Decimal), _
        ByVal operatingcapital As System.Nullable(Of Decimal), _
        ByVal ownercontribution As System.Nullable(Of Decimal), _
        ByVal createdby As System.Nullable(Of Int32), _
        ByVal createdon As System.Nullable(Of DateTime), _
        ByVal lastmodifiedby As System.Nullable(Of Int32), _
        ByVal lastmodifiedon As System.Nullable(Of DateTime) _
    )
        ' Assigns the backing fields directly instead of going through the properties, so a
        ' subclass that overrides an Overridable setter does not see these initial values.
        Me._LoanCaseId = loancaseid
        Me._SchemePurposeId = schemepurposeid
        Me._ApplicantId = applicantid
        Me._OrgElementId = orgelementid
        Me._LoanCaseNo = loancaseno
        Me._ApplicationDate = applicationdate
        Me._LoanAmount = loanamount
        Me._Tenor = tenor
        Me._InterestRate = interestrate
        Me._GracePeriod = graceperiod
        Me._Securities = securities
        Me._ScheduleId = scheduleid
        Me._Remarks = remarks
        Me._Status = status
        Me._CapitalInvestment = capitalinvestment
        Me._OperatingCapital = operatingcapital
        Me._OwnerContribution = ownercontribution
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

End Class

End Namespace
