' Holds the values of one ledger detail row: links to a chest cashier ledger and a denomination, a
' quantity, and who created and last modified it and when. Every field is a Nullable value, so an
' unset value stays distinct from zero. Each property reads and writes its backing field directly,
' with no checks or side effects. Each property carries an AdDbColumnInfo attribute that records
' its column name, database type, key and foreign-key settings, and nullability. The
' eight-argument constructor fills every field in one call, and the parameterless one leaves them
' all Nothing.
Imports System
Imports Pelravia.Bank.Common

Namespace Model
Public Class x_ChestCashierLedgerDetail

#Region "Member Variables"
    ''' <summary>
    ''' Backing field for the row key. Its attribute marks the column as primary key, identity,
    ''' auto-increment and read-only, yet the property setter still accepts any value, including
    ''' Nothing.
    ''' </summary>
    Private _ChestCashierLedgerDetailId As Nullable(Of Integer)
    ''' <summary>
    ''' Points at the parent ledger row. The attribute sets AllowDbNull to False, but this class
    ''' accepts Nothing here and leaves it stored as given.
    ''' </summary>
    Private _ChestCashierLedgerId As Nullable(Of Integer)
    ''' <summary>
    ''' Points at the denomination whose count this row records. As with the ledger link, Nothing is
    ''' accepted even though the attribute marks the column as not nullable.
    ''' </summary>
    Private _DenominationId As Nullable(Of Integer)
    ''' <summary>
    ''' Holds the count for the denomination. Zero, negative values and Nothing are all stored
    ''' unchanged, because no check runs anywhere in this class.
    ''' </summary>
    Private _Quantity As Nullable(Of Integer)
    ''' <summary>
    ''' The four audit fields (creator, creation time, last modifier, last modification time) are
    ''' the only columns whose attributes set AllowDbNull to True.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifedOn As Nullable(Of DateTime)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field Nothing, so each property's HasValue is False until a value is set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and six of the eight share the type Nullable(Of Integer). Swapping
    ''' two of them, for example passing a denomination id of 5 as the ledger id, still compiles and
    ''' assigns without error.
    ''' </summary>
    Public Sub New(ByVal chestcashierledgerdetailid As Nullable(Of Integer), ByVal chestcashierledgerid As Nullable(Of Integer), ByVal denominationid As Nullable(Of Integer), ByVal quantity As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifedon As Nullable(Of DateTime))
        _ChestCashierLedgerDetailId = chestcashierledgerdetailid
        _ChestCashierLedgerId = chestcashierledgerid
        _DenominationId = denominationid
        _Quantity = quantity
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifedOn = lastmodifedon
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The attribute's IsPrimaryKey, IsIdentity, IsAutoIncrement and IsReadOnly flags are all True
    ''' for this column only. Every other property's attribute sets all four to False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChestCashierLedgerDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChestCashierLedgerDetailId() As Nullable(Of Integer)
        Get
            Return _ChestCashierLedgerDetailId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ChestCashierLedgerDetailId = Value
        End Set
    End Property

    ''' <summary>
    ''' IsForeignKey is True, and FkTableName and FkColumnName name
    ''' x_ChestCashierLedger.ChestCashierLedgerId as the referenced column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChestCashierLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ChestCashierLedgerId", FkTableName:="x_ChestCashierLedger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChestCashierLedgerId() As Nullable(Of Integer)
        Get
            Return _ChestCashierLedgerId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ChestCashierLedgerId = Value
        End Set
    End Property

    ''' <summary>
    ''' IsForeignKey is True, with x_Denomination.DenominationId given as the referenced column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationId", FkTableName:="x_Denomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DenominationId() As Nullable(Of Integer)
        Get
            Return _DenominationId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _DenominationId = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute sets IsForeignKey to False and AllowDbNull to False. Like the other int
    ''' columns, it is described as a 4-byte Int32 with SqlInt32 as the provider type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Quantity() As Nullable(Of Integer)
        Get
            Return _Quantity
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _Quantity = Value
        End Set
    End Property

    ''' <summary>
    ''' Marked nullable and not a foreign key, so any integer or Nothing fits what the attribute
    ''' describes.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The provider type is SqlDateTime, which covers a narrower range than .NET DateTime. The
    ''' setter does not check the value against that range.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Set in the same way as CreatedBy: a nullable int with no foreign-key link declared.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute's ColumnName uses the same LastModifedOn spelling as the property and its
    ''' backing field. Its datetime settings match those of CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
