' Holds one line of an inventory register in memory: a single item with its quantity, rate and
' amount, plus audit stamps. Each value sits in a nullable backing field behind a plain getter and
' setter. Each property carries an AdDbColumnInfo attribute that gives the column name, database
' type, size, nullability and key or foreign-key role. The class does no validation, loading or
' saving itself; code that reads these attributes decides how rows move in and out. An instance
' can be built empty and filled property by property, or filled in one step through the full
' constructor.
Namespace Model

''' <summary>
''' Every property is Overridable, so a derived class can intercept any get or set; the base class
''' keeps no state beyond the ten backing fields.
''' </summary>
Public Class i_InventoryRegisterDetail
	' Default Constructor

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its backing field with no checks or defaults, so a Nothing
    ''' argument leaves that value unset, just as the parameterless constructor would; callers
    ''' passing arguments by position must supply all ten values in exactly this order.
    ''' </summary>
    Public Sub New(ByVal inventoryregisterdetailid As Int32?, ByVal inventoryregisterid As Int32?, ByVal itemid As Int32?, ByVal quantity As Decimal?, ByVal rate As Decimal?, ByVal amount As Decimal?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        ' Visual Basic names are case-insensitive, so _inventoryregisterdetailid here and in the
        ' accessors is the same field declared as _InventoryRegisterDetailId; both spellings bind
        ' to one field.
        _inventoryregisterdetailid = inventoryregisterdetailid
        _inventoryregisterid = inventoryregisterid
        _itemid = itemid
        _quantity = quantity
        _rate = rate
        _amount = amount
        _createdby = createdby
        _createdon = createdon
        _lastmodifiedby = lastmodifiedby
        _lastmodifiedon = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The attribute marks this column as the identity, auto-increment primary key and read-only,
    ''' so the database assigns its value; the class still exposes a public setter and holds Nothing
    ''' until something assigns it.
    ''' </summary>
    Private _InventoryRegisterDetailId As Int32?
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", ColumnName:="InventoryRegisterDetailId", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
     DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int")> _
    Public Overridable Property InventoryRegisterDetailId() As Int32?
        Get
            Return _inventoryregisterdetailid
        End Get
        Set(ByVal value As Int32?)
            _inventoryregisterdetailid = value
        End Set
    End Property
    ''' <summary>
    ''' Links the line to its parent row in i_InventoryRegister; the column refuses nulls even
    ''' though the property type allows Nothing, so Nothing here only means not yet assigned in
    ''' memory.
    ''' </summary>
    Private _InventoryRegisterId As Int32?
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", ColumnName:="InventoryRegisterId", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InventoryRegisterId", FkTableName:="i_InventoryRegister", _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int")> _
    Public Overridable Property InventoryRegisterId() As Int32?
        Get
            Return _inventoryregisterid
        End Get
        Set(ByVal value As Int32?)
            _inventoryregisterid = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key into i_Item naming the item on this line; like InventoryRegisterId, it is
    ''' non-null in the column but nullable in the class.
    ''' </summary>
    Private _ItemId As Int32?
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", ColumnName:="ItemId", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ItemId", FkTableName:="i_Item", _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int")> _
    Public Overridable Property ItemId() As Int32?
        Get
            Return _itemid
        End Get
        Set(ByVal value As Int32?)
            _itemid = value
        End Set
    End Property
    ''' <summary>
    ''' Numeric precision 10 with scale 4 leaves six digits before the decimal point, so 123456.7890
    ''' fits the column while 1234567 does not, even though a .NET Decimal holds both.
    ''' </summary>
    Private _Quantity As Decimal?
    <AdDbColumnInfo(DbType:=DbType.Decimal, _
     ColumnDescription:="", ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=17, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=4, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
     CoreDbType:="numeric")> _
    Public Overridable Property Quantity() As Decimal?
        Get
            Return _quantity
        End Get
        Set(ByVal value As Decimal?)
            _quantity = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as the SQL money type, which keeps four decimal places, so a rate of 12.34567 in
    ''' memory carries more digits than the column keeps.
    ''' </summary>
    Private _Rate As Decimal?
    <AdDbColumnInfo(DbType:=DbType.Decimal, _
     ColumnDescription:="", ColumnName:="Rate", ColumnOrdinal:=0, ColumnSize:=8, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
     CoreDbType:="money")> _
    Public Overridable Property Rate() As Decimal?
        Get
            Return _rate
        End Get
        Set(ByVal value As Decimal?)
            _rate = value
        End Set
    End Property
    ''' <summary>
    ''' Amount is an independent field, since nothing here multiplies Quantity by Rate. A caller
    ''' that changes either of those must set Amount itself for the three to agree: a quantity of
    ''' 2.5 at a rate of 40.00 shows an amount of 100.00 only once 100.00 is written here.
    ''' </summary>
    Private _Amount As Decimal?
    <AdDbColumnInfo(DbType:=DbType.Decimal, _
     ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
     CoreDbType:="money")> _
    Public Overridable Property Amount() As Decimal?
        Get
            Return _amount
        End Get
        Set(ByVal value As Decimal?)
            _amount = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy and LastModifiedBy hold user ids as plain integers with no foreign key declared;
    ''' the class never fills them, so these audit stamps appear only when a caller sets them.
    ''' </summary>
    Private _CreatedBy As Int32?
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _createdby
        End Get
        Set(ByVal value As Int32?)
            _createdby = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute records a column default for CreatedOn, but the property itself starts as
    ''' Nothing; any default value comes from outside this class.
    ''' </summary>
    Private _CreatedOn As DateTime?
    <AdDbColumnInfo(DbType:=DbType.DateTime, _
     ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, _
     DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
     CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _createdon
        End Get
        Set(ByVal value As DateTime?)
            _createdon = value
        End Set
    End Property
    Private _LastModifiedBy As Int32?
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _lastmodifiedby
        End Get
        Set(ByVal value As Int32?)
            _lastmodifiedby = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike CreatedOn, no column default is declared here, so LastModifiedOn stays Nothing until
    ''' set; the datetime column keeps time only to about a millisecond, so finer DateTime ticks are
    ''' not carried into it.
    ''' </summary>
    Private _LastModifiedOn As DateTime?
    <AdDbColumnInfo(DbType:=DbType.DateTime, _
     ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
     DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
     CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _lastmodifiedon
        End Get
        Set(ByVal value As DateTime?)
            _lastmodifiedon = value
        End Set
    End Property

End Class
End Namespace
