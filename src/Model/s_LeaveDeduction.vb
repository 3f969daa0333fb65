Namespace Model
''' <summary>
''' Holds one leave-deduction row as plain nullable fields, each exposed through an Overridable
''' property whose AdDbColumnInfo attribute records the column name, SQL type, nullability and key
''' or foreign-key role, so the class itself contains no storage or query logic.
''' </summary>
Public Class s_LeaveDeduction

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field without a value, since a Nullable field defaults to Nothing; callers then
    ''' fill the properties one by one, and the key stays empty until something assigns it.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assigns the private fields directly rather than going through the properties, so a subclass
    ''' that overrides a property setter is not invoked here. Six of the eight parameters are
    ''' Integer? and two are Date?, so passing two IDs in the wrong order compiles without complaint
    ''' and silently stores them in the wrong columns.
    ''' </summary>
    Public Sub New(ByVal leaveconfigurationid As Nullable(Of Integer), ByVal leavetypeid As Nullable(Of Integer), ByVal allowancedeductionid As Nullable(Of Integer), ByVal divisibleby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        _LeaveConfigurationId = leaveconfigurationid
        _LeaveTypeId = leavetypeid
        _AllowanceDeductionId = allowancedeductionid
        _DivisibleBy = divisibleby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Private Variables"

    ''' <summary>
    ''' Backs the primary key; its attribute marks the column identity, auto-increment, read-only
    ''' and non-null, yet the field is nullable, so an instance that has not been given a key simply
    ''' reports no value here.
    ''' </summary>
    Private _LeaveConfigurationId As Nullable(Of Integer)
    Private _LeaveTypeId As Nullable(Of Integer)
    Private _AllowanceDeductionId As Nullable(Of Integer)
    ''' <summary>
    ''' Unlike the two fields above it, this one is not marked as a foreign key, and nothing in this
    ''' class checks it for zero, negative or missing values before it is stored.
    ''' </summary>
    Private _DivisibleBy As Nullable(Of Integer)
    ''' <summary>
    ''' The two audit IDs and two audit timestamps are ordinary columns with no foreign-key marking,
    ''' and no code in this class fills them automatically on create or modify.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifyBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Marks this property as the identity, auto-increment primary key and read-only, which sets it
    ''' apart from the other seven properties that are writable and allow null.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LeaveConfigurationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LeaveConfigurationId() As Nullable(Of Integer)
        Get
            ' Returns the nullable value unchanged, so a caller must test HasValue before reading
            ' Value, or an InvalidOperationException is thrown for an empty key.
            Return _LeaveConfigurationId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Accepts any value including Nothing, even though the attribute declares the column
            ' non-null; no check happens at assignment time.
            _LeaveConfigurationId = value
        End Set
    End Property

    ''' <summary>
    ''' Declares a foreign key to LeaveTypeId in h_LeaveType; null is allowed, so a row may exist
    ''' with no leave type linked.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LeaveTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LeaveTypeId", FkTableName:="h_LeaveType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LeaveTypeId() As Nullable(Of Integer)
        Get
            Return _LeaveTypeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LeaveTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Declares a foreign key to s_AllowanceDeduction, again nullable, tying this configuration to
    ''' a single allowance or deduction entry.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AllowanceDeductionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AllowanceDeductionID", FkTableName:="s_AllowanceDeduction", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AllowanceDeductionId() As Nullable(Of Integer)
        Get
            Return _AllowanceDeductionId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _AllowanceDeductionId = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DivisibleBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DivisibleBy() As Nullable(Of Integer)
        Get
            Return _DivisibleBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _DivisibleBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a SQL datetime with precision 23 and scale 3 via SqlDateTime, whose range is
    ''' narrower than that of Date, so values near Date.MinValue cannot be represented in the
    ''' column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifyBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            ' Stores the timestamp as given, with no conversion to local or universal time and no
            ' rounding to the column's precision.
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
