' Holds one row of property data as an AdEntity-derived object with thirteen private fields. The
' fields cover the owning account, the owner name, address, area, description, a money value, a
' remark, a nullable deleted flag and four audit values. Each field is exposed through an
' Overridable property whose AdDbColumnInfo attribute records the column name, database type,
' size, nullability and key flags. The constructor writes all the fields in one pass, and the
' setters change them one at a time. Neither path checks sizes, nullability or ranges, so the
' attribute limits must be respected by whatever fills or saves the object.
Option Strict On
Imports System
Imports System.Data
Imports System.Data.Common

Namespace Model
''' <summary>
''' Properties are Overridable so a subclass can intercept them, but the full constructor below
''' writes the backing fields directly and skips any override.
''' </summary>
Public Class c_SecurityProperty
    Inherits AdEntity
    ''' <summary>
    ''' Leaves each String as Nothing and each Nullable without a value, so IsDeleted starts neither
    ''' True nor False.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are positional and map one-to-one onto the fields in declaration order. There are
    ''' four Nullable(Of Integer), five strings, two dates, one Decimal and one Boolean. Swapping
    ''' ownername and address, or area and description, compiles cleanly and silently misplaces
    ''' data.
    ''' </summary>
    Public Sub New( ByVal securitypropertyid As System.Nullable(Of Integer),  ByVal accountid As System.Nullable(Of Integer),  ByVal ownername As String,  ByVal address As String,  ByVal area As String,  ByVal description As String,  ByVal value As System.Nullable(Of Decimal),  ByVal remark As String,  ByVal isdeleted As System.Nullable(Of Boolean),  ByVal createdby As System.Nullable(Of Integer),  ByVal createdon As System.Nullable(Of DateTime),  ByVal lastmodifiedby As System.Nullable(Of Integer),  ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _SecurityPropertyId = securitypropertyid
        _AccountId = accountid
        _OwnerName = ownername
        _Address = address
        _Area = area
        _Description = description
        ' The lower-case parameter value hides the Value property inside this constructor, because
        ' VB names are case-insensitive. The field therefore receives the argument, not the
        ' property's current contents.
        _Value = value
        _Remark = remark
        ' Passing Nothing leaves the flag in its third, unset state, which is distinct from False.
        _IsDeleted = isdeleted
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' Flagged as identity, auto-increment, primary key and read-only in its attribute. The public
    ''' setter still accepts any value, so nothing here stops a caller from overwriting a loaded id.
    ''' </summary>
    Private _SecurityPropertyId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityPropertyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SecurityPropertyId() As System.Nullable(Of Integer)
        Get
            Return _SecurityPropertyId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _SecurityPropertyId = Value
        End Set
    End Property
    ''' <summary>
    ''' Recorded as a non-null int with IsForeignKey False and no FkTableName. The Nullable type
    ''' nevertheless lets it hold Nothing.
    ''' </summary>
    Private _AccountId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AccountId = Value
        End Set
    End Property
    ''' <summary>
    ''' The attribute says the column disallows nulls (ColumnSize 100). The property itself accepts
    ''' Nothing, and an empty string is kept as an empty string rather than being converted.
    ''' </summary>
    Private _OwnerName As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="OwnerName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property OwnerName() As String
        Get
            Return _OwnerName
        End Get
        Set(ByVal Value As String)
            _OwnerName = Value
        End Set
    End Property
    ''' <summary>
    ''' Non-null varchar of ColumnSize 200 in its attribute; an address longer than that is still
    ''' held in full by this object.
    ''' </summary>
    Private _Address As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Address", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address() As String
        Get
            Return _Address
        End Get
        Set(ByVal Value As String)
            _Address = Value
        End Set
    End Property
    ''' <summary>
    ''' Area is text rather than a number, so no arithmetic, parsing or unit conversion applies to
    ''' it here.
    ''' </summary>
    Private _Area As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Area", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Area() As String
        Get
            Return _Area
        End Get
        Set(ByVal Value As String)
            _Area = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable varchar of ColumnSize 100, stored without trimming or length checks.
    ''' </summary>
    Private _Description As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property
    ''' <summary>
    ''' Money column held as Decimal. Money keeps four decimal places, so a value of 1500.12345 fits
    ''' here but would lose its fifth fraction digit as money. Nothing is allowed and means the
    ''' value is unknown, not zero.
    ''' </summary>
    Private _Value As System.Nullable(Of Decimal)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Value", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Value() As System.Nullable(Of Decimal)
        Get
            Return _Value
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' Inside this setter, Value names the incoming parameter, which hides the property of
            ' the same name. The line therefore stores the new number instead of reading the
            ' property back into itself.
            _Value = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other text fields, Remark is recorded with ColumnSize 100; the setter still
    ''' enforces no length.
    ''' </summary>
    Private _Remark As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remark", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remark() As String
        Get
            Return _Remark
        End Get
        Set(ByVal Value As String)
            _Remark = Value
        End Set
    End Property
    ''' <summary>
    ''' Bit column with three possible states in memory: True, False and Nothing.
    ''' GetValueOrDefault() reads Nothing as False. Setting the flag only changes this field; it
    ''' removes nothing by itself.
    ''' </summary>
    Private _IsDeleted As System.Nullable(Of Boolean)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsDeleted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsDeleted() As System.Nullable(Of Boolean)
        Get
            Return _IsDeleted
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            _IsDeleted = Value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy through LastModifiedOn are audit values that this class never fills in. They hold
    ''' only what the constructor or a caller supplies.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps to SqlDateTime, whose range is narrower than DateTime's, so DateTime.MinValue cannot be
    ''' represented in the datetime column.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' No link to CreatedBy is enforced; either may be set without the other.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Not compared with CreatedOn, so an out-of-order pair of timestamps is accepted as given.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Stores the value unchanged; the setter applies no rounding to datetime's three-digit
            ' fractional seconds.
            _LastModifiedOn = Value
        End Set
    End Property
End Class
End Namespace
