' Holds one row of a database table as a plain in-memory record with twelve nullable values, each
' kept in a private field and exposed through an Overridable property. Each property carries an
' AdDbColumnInfo attribute, imported from AdDataAccessComponent, that records the matching
' column's name, DbType, nullability, size, precision and key or identity flags. The class itself
' reads and writes no data; it only supplies the values and the metadata. An instance comes either
' from the empty constructor, which leaves every value Nothing, or from the twelve-argument
' constructor, which fills all the fields at once. No property validates, converts or cross-checks
' its value, so any rule between fields is left to callers.
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' This object represents the properties and methods of a b_NPAMaster.
''' </summary>
Public Class b_NPAMaster
    ''' <summary>
    ''' Initializes a new instance of the <see cref="b_NPAMaster"/> class.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="b_NPAMaster"/> class.
    ''' </summary>
    Public Sub New( _
            npamasterid As Global.System.Nullable(Of Int32), _
            npaclassmasterid As Global.System.Nullable(Of Int32), _
            periodfrom As Global.System.Nullable(Of Int32), _
            periodto As Global.System.Nullable(Of Int32), _
            securedprovision As Global.System.Nullable(Of Decimal), _
            unsecuredprovision As Global.System.Nullable(Of Decimal), _
            createdby As Global.System.Nullable(Of Int32), _
            createdon As Global.System.Nullable(Of DateTime), _
            lastmodifiedby As Global.System.Nullable(Of Int32), _
            lastmodifiedon As Global.System.Nullable(Of DateTime), _
            nonperiodfrom As Global.System.Nullable(Of Int32), _
            nonperiodto As Global.System.Nullable(Of Int32))

        ' Assigns the backing fields instead of the properties, so a subclass that overrides a
        ' setter does not see these starting values pass through it. The arguments are positional
        ' and most share the type Nullable(Of Int32), so swapping two of them, for example
        ' periodfrom and periodto, still compiles and silently stores them in the wrong fields.
        _NPAMasterId = npamasterid
        _NPAClassMasterId = npaclassmasterid
        _PeriodFrom = periodfrom
        _PeriodTo = periodto
        _SecuredProvision = securedprovision
        _UnSecuredProvision = unsecuredprovision
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        ' nonperiodfrom and nonperiodto come last in the parameter list, after the audit values,
        ' rather than next to periodfrom and periodto, so callers must keep to this order.
        _NonPeriodFrom = nonperiodfrom
        _NonPeriodTo = nonperiodto
    End Sub

    ''' <summary>
    ''' The metadata marks this column as the primary key, an identity, auto-incremented and
    ''' read-only, which means the database supplies the number rather than the caller.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPAMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NPAMasterId() As Global.System.Nullable(Of Int32)
        Get
            Return _NPAMasterId
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            ' The setter accepts any value, including Nothing, even though the column is marked
            ' read-only; the attribute places no limit on what the property will store.
            _NPAMasterId = value
        End Set
    End Property
    ''' <summary>
    ''' On an instance made with the empty constructor this field has HasValue False, because a
    ''' Nullable field starts out with no value.
    ''' </summary>
    Private _NPAMasterId As Global.System.Nullable(Of Int32)

    ''' <summary>
    ''' The metadata declares this column not-null and sets IsForeignKey to False, so it records no
    ''' link to another table. The Nullable type still lets Nothing be held in memory.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPAClassMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NPAClassMasterId() As Global.System.Nullable(Of Int32)
        Get
            Return _NPAClassMasterId
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            _NPAClassMasterId = value
        End Set
    End Property
    Private _NPAClassMasterId As Global.System.Nullable(Of Int32)

    ''' <summary>
    ''' PeriodFrom and PeriodTo are both declared as required int columns. The class enforces no
    ''' order between them, so PeriodFrom = 10 with PeriodTo = 5 is stored exactly as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PeriodFrom", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PeriodFrom() As Global.System.Nullable(Of Int32)
        Get
            Return _PeriodFrom
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            _PeriodFrom = value
        End Set
    End Property
    Private _PeriodFrom As Global.System.Nullable(Of Int32)

    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PeriodTo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PeriodTo() As Global.System.Nullable(Of Int32)
        Get
            Return _PeriodTo
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            _PeriodTo = value
        End Set
    End Property
    Private _PeriodTo As Global.System.Nullable(Of Int32)

    ''' <summary>
    ''' The metadata describes a required numeric column with precision 18 and scale 4, which allows
    ''' at most 14 digits before the point and 4 after it. Nothing here rounds or range-checks the
    ''' value, so 12.34567 stays 12.34567 in memory until something converts it for the column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SecuredProvision", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=18, NumericScale:=4, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property SecuredProvision() As Global.System.Nullable(Of Decimal)
        Get
            Return _SecuredProvision
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            ' Stores the Decimal unchanged, with no check on its sign or size.
            _SecuredProvision = value
        End Set
    End Property
    Private _SecuredProvision As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Has the same column shape as SecuredProvision but is set independently. No rule ties the two
    ''' together, so either one may be larger, or both may be equal.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="UnSecuredProvision", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=18, NumericScale:=4, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property UnSecuredProvision() As Global.System.Nullable(Of Decimal)
        Get
            ' Returns Nothing when no value was ever supplied, because this field has no default
            ' of its own.
            Return _UnSecuredProvision
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            _UnSecuredProvision = value
        End Set
    End Property
    Private _UnSecuredProvision As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The audit columns that start here are the first ones that allow database nulls. Nothing in
    ''' this class fills them in automatically, so they stay Nothing unless the constructor or a
    ''' caller sets them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Global.System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Global.System.Nullable(Of Int32)

    ''' <summary>
    ''' The column type is datetime, which stores time more coarsely than DateTime ticks. A value
    ''' written to the column and read back may therefore not compare equal to the original
    ''' in-memory value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Global.System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Global.System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As Global.System.Nullable(Of DateTime)

    ''' <summary>
    ''' Like CreatedBy, this is a plain nullable int. Changing another property does not update it,
    ''' so keeping it current is left to whoever modifies the record.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Global.System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Global.System.Nullable(Of Int32)

    ''' <summary>
    ''' This has the same datetime column shape and precision caveat as CreatedOn. Setting it is a
    ''' separate, explicit step from setting LastModifiedBy.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Global.System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Global.System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As Global.System.Nullable(Of DateTime)

    ''' <summary>
    ''' Unlike PeriodFrom and PeriodTo, this pair allows database nulls, so Nothing is an expected
    ''' value here and not just the unset state of a new instance.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NonPeriodFrom", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NonPeriodFrom() As Global.System.Nullable(Of Int32)
        Get
            Return _NonPeriodFrom
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            _NonPeriodFrom = value
        End Set
    End Property
    Private _NonPeriodFrom As Global.System.Nullable(Of Int32)

    ''' <summary>
    ''' As with the period pair, no order is enforced between NonPeriodFrom and NonPeriodTo, and
    ''' neither is checked against PeriodFrom or PeriodTo.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NonPeriodTo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
     AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NonPeriodTo() As Global.System.Nullable(Of Int32)
        Get
            Return _NonPeriodTo
        End Get
        Set(ByVal value As Global.System.Nullable(Of Int32))
            ' Like every setter in the class, this one stores the value as given; an override in a
            ' subclass is the only place where a check could be added.
            _NonPeriodTo = value
        End Set
    End Property
    Private _NonPeriodTo As Global.System.Nullable(Of Int32)

End Class
End Namespace
