' Holds one tr_CashierScroll row in memory as an AdEntity: seven nullable fields, each behind an
' Overridable property whose AdDbColumnInfoAttribute records the column name, SQL type,
' nullability and key role. Values enter through the full constructor, which writes the fields
' directly, or through the property setters, and the getters return them unchanged. No member
' validates, converts or cross-checks anything. Within this class, the attributes are the only
' record of table rules such as the identity key and the x_Scroll foreign key.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model

''' <summary>
''' Represents the tr_CashierScroll entity.
''' </summary>
Public Class tr_CashierScroll
    Inherits AdEntity

#Region "Local Variables"

    ''' <summary>
    ''' Every field is a Nullable, so an instance built with the blank constructor starts with all
    ''' seven values as Nothing (HasValue False), the primary key included. Callers must test
    ''' HasValue or use GetValueOrDefault before reading .Value, which throws
    ''' InvalidOperationException when no value is present.
    ''' </summary>
    Private _CashierScrollId As Int32?
    Private _OrgElementId As Int32?
    Private _ScrollId As Int32?
    Private _CreatedBy As Int32?
    ''' <summary>
    ''' CreatedOn and LastModifiedOn are DateTime? while their attributes declare SqlDateTime, whose
    ''' range is narrower than DateTime's; DateTime.MinValue, for example, has no SqlDateTime
    ''' equivalent.
    ''' </summary>
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Initializes a new instance of the tr_CashierScroll class.
    ''' </summary>
    Public Sub New()
        ' BLANK CONSTRUCTOR.
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the tr_CashierScroll class with the specified column values.
    ''' </summary>
    Public Sub New(ByVal cashierscrollid As Int32?, ByVal orgelementid As Int32?, ByVal scrollid As Int32?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        ' Assigns straight to the backing fields rather than through the properties, so a subclass
        ' override of a setter does not run during construction. Arguments are positional and five
        ' of the seven are Int32?, so swapping createdby and lastmodifiedby compiles without
        ' warning and stores each value in the other's field.
        _CashierScrollId = cashierscrollid
        _OrgElementId = orgelementid
        _ScrollId = scrollid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Primary Key
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CashierScrollId() As Int32?
        Get
            ' The metadata marks this column as identity, auto-increment, read-only and primary
            ' key with AllowDbNull False, yet the property is Int32? with a public setter, so in
            ' memory it can be Nothing or any caller-chosen number even though the described
            ' column never holds NULL.
            Return _CashierScrollId
        End Get
        Set(ByVal Value As Int32?)
            _CashierScrollId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared AllowDbNull False but not a foreign key; the Int32? type still lets it hold Nothing
    ''' until something assigns it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property OrgElementId() As Int32?
        Get
            Return _OrgElementId
        End Get
        Set(ByVal Value As Int32?)
            _OrgElementId = Value
        End Set
    End Property

    ''' <summary>
    ''' The only column in this class described as a foreign key, pointing at ScrollId in x_Scroll,
    ''' and the only non-audit column with AllowDbNull True, so a row may exist without a scroll
    ''' reference.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ScrollId", FkTableName:="x_Scroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property ScrollId() As Int32?
        Get
            Return _ScrollId
        End Get
        Set(ByVal Value As Int32?)
            _ScrollId = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the next three audit properties are all declared nullable, and nothing in this
    ''' class fills them; they hold exactly what the constructor or setters were given.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Int32?)
            _CreatedBy = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Int32?)
            _LastModifiedBy = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class

End Namespace
