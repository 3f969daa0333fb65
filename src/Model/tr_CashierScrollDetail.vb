' Holds one tr_CashierScrollDetail row as an AdEntity: eight nullable fields behind Overridable
' properties, each tagged with AdDbColumnInfoAttribute column metadata. The CashierScrollId
' attribute names tr_CashierScroll as its foreign-key table, so each detail row refers to one
' tr_CashierScroll row by that id, and DenominationId refers to tr_Denomination, with Quantity
' stored alongside it. Values enter through the full constructor or the setters and leave through
' the getters unchanged. Nothing here validates values or holds object references to related
' entities.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model

''' <summary>
''' Represents the tr_CashierScrollDetail entity.
''' </summary>
Public Class tr_CashierScrollDetail
    Inherits AdEntity

#Region "Local Variables"

    ''' <summary>
    ''' All eight fields are Nullable, so the blank constructor leaves every one as Nothing. The
    ''' parent link is only the number in _CashierScrollId: associating a detail with a header means
    ''' copying the header's CashierScrollId into it, and copying from a header whose id is still
    ''' Nothing leaves this Nothing as well.
    ''' </summary>
    Private _CashierScrollDetailId As Int32?
    Private _CashierScrollId As Int32?
    Private _DenominationId As Int32?
    Private _Quantity As Int32?
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Initializes a new instance of the tr_CashierScrollDetail class.
    ''' </summary>
    Public Sub New()
        ' BLANK CONSTRUCTOR.
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the tr_CashierScrollDetail class with the specified column values.
    ''' </summary>
    Public Sub New(ByVal cashierscrolldetailid As Int32?, ByVal cashierscrollid As Int32?, ByVal denominationid As Int32?, ByVal quantity As Int32?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        ' Writes the backing fields directly, bypassing the Overridable setters. The first two
        ' arguments are both Int32? ids, detail id then parent id, so passing them in the wrong
        ' order compiles and makes the detail carry its own id as its link to tr_CashierScroll.
        _CashierScrollDetailId = cashierscrolldetailid
        _CashierScrollId = cashierscrollid
        _DenominationId = denominationid
        _Quantity = quantity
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
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierScrollDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CashierScrollDetailId() As Int32?
        Get
            ' The metadata describes an identity, auto-increment, read-only primary key with
            ' AllowDbNull False, but the property is Int32? with a public setter, so it can be
            ' Nothing or any assigned number while in memory.
            Return _CashierScrollDetailId
        End Get
        Set(ByVal Value As Int32?)
            _CashierScrollDetailId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to CashierScrollId in tr_CashierScroll; with DenominationId and Quantity it is
    ''' one of the three non-key columns the metadata marks AllowDbNull False, though the property
    ''' type still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CashierScrollId", FkTableName:="tr_CashierScroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CashierScrollId() As Int32?
        Get
            Return _CashierScrollId
        End Get
        Set(ByVal Value As Int32?)
            _CashierScrollId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to DenominationId in tr_Denomination, declared AllowDbNull False. The value is a
    ''' bare id, and this class does not check that it matches an existing row.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationId", FkTableName:="tr_Denomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property DenominationId() As Int32?
        Get
            Return _DenominationId
        End Get
        Set(ByVal Value As Int32?)
            _DenominationId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared AllowDbNull False with no range check in the setter: zero, negative numbers and
    ''' Int32.MaxValue are all stored exactly as given.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property Quantity() As Int32?
        Get
            Return _Quantity
        End Get
        Set(ByVal Value As Int32?)
            _Quantity = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the following three audit properties are all declared nullable, and this class
    ''' never sets them itself; they keep whatever the constructor or setters supplied, including
    ''' Nothing.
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

    ''' <summary>
    ''' NumericPrecision 23 and NumericScale 3 describe a datetime kept to three fractional-second
    ''' digits, and SqlDateTime covers a narrower range than DateTime, so DateTime.MinValue, for
    ''' example, has no SqlDateTime equivalent.
    ''' </summary>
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
