' Holds one disbursement schedule record as a plain in-memory object, with one field and one
' property for each column of the underlying table. Each property carries an
' AdDbColumnInfoAttribute that records the column's name, database type, size, nullability, and
' key and foreign-key status. Code that reads those attributes can use them to map rows to and
' from this object. Values arrive either through the full constructor, which copies every argument
' straight into its field, or through the empty constructor followed by property setters. No
' member checks or converts a value, and no call order is required. Value-type fields are
' nullable, so a column that was never set reads as Nothing rather than as 0, False or a default
' date.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can add behaviour to a get or set while
''' keeping the same column metadata on the base declaration.
''' </summary>
Public Class c_DisbursementSchedule

    ''' <summary>
    ''' Leaves every field as Nothing. Callers can create an empty instance and fill in only the
    ''' properties they need.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes one argument per column, in the same order the properties are declared below. Each
    ''' argument is stored as given, with no validation, so passing Nothing for a parameter leaves
    ''' that field unset. Because the arguments are positional and several share a type (six Int32?,
    ''' four DateTime?), swapping two of them compiles without error but fills the wrong columns.
    ''' </summary>
    Public Sub New(ByVal disbursementscheduleid As Int32?, ByVal accountid As Int32?, ByVal disbursementtype As Boolean?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal amount As Decimal?, ByVal todsanctionedby As Int32?, ByVal isdisbursed As Boolean?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?, ByVal remarks As String)
        _DisbursementScheduleId = disbursementscheduleid
        _AccountId = accountid
        _DisbursementType = disbursementtype
        _FromDate = fromdate
        _ToDate = todate
        _Amount = amount
        _TODSanctionedBy = todsanctionedby
        _IsDisbursed = isdisbursed
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _Remarks = remarks
    End Sub

    ''' <summary>
    ''' Backing field for the key column. It is Nothing on a new object until a value is assigned.
    ''' </summary>
    Private _DisbursementScheduleId As Int32?
    ''' <summary>
    ''' The attribute marks this column as the primary key and as identity, auto-increment and
    ''' read-only, so the database supplies its value. The setter still accepts any value, so the
    ''' read-only flag is honoured only by code that reads the attribute.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DisbursementScheduleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DisbursementScheduleId() As Int32?
        Get
            Return _DisbursementScheduleId
        End Get
        Set(ByVal value As Int32?)
            _DisbursementScheduleId = value
        End Set
    End Property

    Private _AccountId As Int32?
    ''' <summary>
    ''' Flagged as a foreign key pointing to the AccountId column of b_Account, with nulls not
    ''' allowed in the database. The property itself stays Int32? and can hold Nothing in memory.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As Int32?
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Int32?)
            _AccountId = value
        End Set
    End Property

    Private _DisbursementType As Boolean?
    ''' <summary>
    ''' Stored as a SQL bit with nulls not allowed. True and False map to 1 and 0.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="DisbursementType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property DisbursementType() As Boolean?
        Get
            Return _DisbursementType
        End Get
        Set(ByVal value As Boolean?)
            _DisbursementType = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute records a datetime column with precision 23 and scale 3, stored in 8 bytes.
    ''' </summary>
    Private _FromDate As DateTime?
    ''' <summary>
    ''' Nothing in this class compares FromDate with ToDate. Any ordering between the two dates has
    ''' to be enforced by callers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property FromDate() As DateTime?
        Get
            Return _FromDate
        End Get
        Set(ByVal value As DateTime?)
            _FromDate = value
        End Set
    End Property

    Private _ToDate As DateTime?
    ''' <summary>
    ''' Same datetime metadata as FromDate, and not nullable in the database.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ToDate() As DateTime?
        Get
            Return _ToDate
        End Get
        Set(ByVal value As DateTime?)
            _ToDate = value
        End Set
    End Property

    ''' <summary>
    ''' Held as Decimal in memory, while the attribute describes the column as SQL money (SqlMoney,
    ''' 8 bytes, precision 19).
    ''' </summary>
    Private _Amount As Decimal?
    ''' <summary>
    ''' The setter does not round or range-check the value. A Decimal with more fractional digits or
    ''' a larger magnitude than the money column holds is kept as-is in the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Decimal?
        Get
            Return _Amount
        End Get
        Set(ByVal value As Decimal?)
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike AccountId, this integer column is not flagged as a foreign key. It is also nullable
    ''' in the database, so Nothing here matches a NULL column value.
    ''' </summary>
    Private _TODSanctionedBy As Int32?
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TODSanctionedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TODSanctionedBy() As Int32?
        Get
            Return _TODSanctionedBy
        End Get
        Set(ByVal value As Int32?)
            _TODSanctionedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The column description "1=Y,0=N" records the bit encoding: True is stored as 1 and False as
    ''' 0. The column does not allow nulls.
    ''' </summary>
    Private _IsDisbursed As Boolean?
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="1=Y,0=N", ColumnName:="IsDisbursed", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsDisbursed() As Boolean?
        Get
            Return _IsDisbursed
        End Get
        Set(ByVal value As Boolean?)
            _IsDisbursed = value
        End Set
    End Property

    ''' <summary>
    ''' The four audit columns that follow (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn)
    ''' all allow nulls. None of them is filled in automatically by this class, so they keep
    ''' whatever value the constructor or a caller assigns.
    ''' </summary>
    Private _CreatedBy As Int32?
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Int32?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Datetime metadata matches FromDate and ToDate, but this column accepts nulls.
    ''' </summary>
    Private _CreatedOn As DateTime?
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Plain nullable int column with no foreign-key flag, like CreatedBy.
    ''' </summary>
    Private _LastModifiedBy As Int32?
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' No member updates this timestamp when another property changes. It only changes when it is
    ''' set directly.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The only reference-type field. It is Nothing by default, so callers reading Remarks must
    ''' allow for a null string as well as an empty one.
    ''' </summary>
    Private _Remarks As String
    ''' <summary>
    ''' The attribute describes a varchar column of size 1000. The setter does not enforce that
    ''' length, so a longer string is kept in full in the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

End Class
End Namespace
