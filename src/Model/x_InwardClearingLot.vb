' Holds one inward clearing lot row as a mutable object with sixteen nullable fields, each exposed
' through a public property of the same name. Every property carries an AdDbColumnInfo attribute
' giving the matching column's name, database type, size, nullability, key flags and foreign-key
' target, so code that reads the attribute can map the object to its table. Values come in through
' the sixteen-argument constructor or the setters, and both store exactly what they receive, with
' no checking, trimming or defaulting. No member depends on another, so properties can be set in
' any order.
Imports Pelravia.DataAccess
Imports System.Data.SqlTypes

Namespace Model
Public Class x_InwardClearingLot

    ''' <summary>
    ''' Backs the identity key; on an object built with the empty constructor it stays Nothing until
    ''' a caller assigns it.
    ''' </summary>
    Private _InwardClearingLotId As [Nullable](Of Int32)
    Private _LotNumber As [Nullable](Of Int32)
    Private _TransactionDate As [Nullable](Of DateTime)
    Private _AccountHeadId As [Nullable](Of Int32)
    Private _AccountId As [Nullable](Of Int32)
    Private _BankListId As [Nullable](Of Int32)
    Private _BranchListId As [Nullable](Of Int32)
    ''' <summary>
    ''' Reference-typed, so Nothing here means "no value" in the same way HasValue = False does for
    ''' the nullable fields.
    ''' </summary>
    Private _Remarks As [String]
    Private _InstrumentTypeId As [Nullable](Of Int32)
    Private _InstrumentNumber As [String]
    Private _InstrumentDate As [Nullable](Of DateTime)
    ''' <summary>
    ''' Nullable Decimal rather than Decimal, so a missing amount reads as Nothing instead of
    ''' silently becoming 0.
    ''' </summary>
    Private _Amount As [Nullable](Of [Decimal])
    ''' <summary>
    ''' The four audit fields (CreatedBy through LastModifiedOn) are the only non-key columns
    ''' besides AccountId and Remarks whose attributes allow NULL; nothing in this class fills them
    ''' automatically.
    ''' </summary>
    Private _CreatedBy As [Nullable](Of Int32)
    Private _CreatedOn As [Nullable](Of DateTime)
    Private _LastModifiedBy As [Nullable](Of Int32)
    Private _LastModifiedOn As [Nullable](Of DateTime)


#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its default, so each nullable property has HasValue = False and both
    ''' string properties return Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and several share a type, so a swapped pair still compiles: passing
    ''' accountid = 12 and banklistid = 7 in each other's slots stores AccountId = 7 and BankListId
    ''' = 12 with no error.
    ''' </summary>
    Public Sub New(ByVal inwardclearinglotid As [Nullable](Of Int32), ByVal lotnumber As [Nullable](Of Int32), ByVal transactiondate As [Nullable](Of DateTime), ByVal accountheadid As [Nullable](Of Int32), ByVal accountid As [Nullable](Of Int32), ByVal banklistid As [Nullable](Of Int32), ByVal branchlistid As [Nullable](Of Int32), ByVal remarks As [String], ByVal instrumenttypeid As [Nullable](Of Int32), ByVal instrumentnumber As [String], ByVal instrumentdate As [Nullable](Of DateTime), ByVal amount As [Nullable](Of [Decimal]), ByVal createdby As [Nullable](Of Int32), ByVal createdon As [Nullable](Of DateTime), ByVal lastmodifiedby As [Nullable](Of Int32), ByVal lastmodifiedon As [Nullable](Of DateTime))
        ' Each assignment copies the matching argument directly into its field, so a Nothing
        ' argument leaves that field without a value.
        _InwardClearingLotId = inwardclearinglotid
        _LotNumber = lotnumber
        _TransactionDate = transactiondate
        _AccountHeadId = accountheadid
        _AccountId = accountid
        _BankListId = banklistid
        _BranchListId = branchlistid
        _Remarks = remarks
        _InstrumentTypeId = instrumenttypeid
        _InstrumentNumber = instrumentnumber
        _InstrumentDate = instrumentdate
        _Amount = amount
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment and read-only, and
    ''' AllowDbNull is False, yet the setter below still accepts any value, including Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "InwardClearingLotId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := True,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := True,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property InwardClearingLotId() As [Nullable](Of Int32)
        Get
            Return _InwardClearingLotId
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            ' VB is case-insensitive, so Value here is the setter's value parameter.
            _InwardClearingLotId = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain int column that may not be NULL and is not marked unique, so the attribute alone
    ''' does not stop two rows from sharing a lot number.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "LotNumber", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property LotNumber() As [Nullable](Of Int32)
        Get
            Return _LotNumber
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _LotNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as SQL datetime with precision 23 and scale 3, so the column holds milliseconds,
    ''' while a DateTime set here may carry finer ticks than the column keeps.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "TransactionDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property TransactionDate() As [Nullable](Of DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal value As [Nullable](Of DateTime))
            _TransactionDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to g_AccountHead.AccountHeadId with AllowDbNull False; the property type still
    ''' permits Nothing, so a missing head is only caught outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "AccountHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=True,  FkColumnName := "AccountHeadId", FkTableName := "g_AccountHead",  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property AccountHeadId() As [Nullable](Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _AccountHeadId = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other account and bank references, this foreign key to b_Account.AccountId allows
    ''' NULL, so Nothing here is a legitimate stored state.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "AccountId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=True,  FkColumnName := "AccountId", FkTableName := "b_Account",  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property AccountId() As [Nullable](Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _AccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to b_BankList.BankListId, not nullable; setting it does not check that
    ''' BranchListId belongs to the same bank.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "BankListId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=True,  FkColumnName := "BankListId", FkTableName := "b_BankList",  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property BankListId() As [Nullable](Of Int32)
        Get
            Return _BankListId
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _BankListId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to b_BranchList.BranchListId, not nullable; it is stored independently of
    ''' BankListId.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "BranchListId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=True,  FkColumnName := "BranchListId", FkTableName := "b_BranchList",  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property BranchListId() As [Nullable](Of Int32)
        Get
            Return _BranchListId
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _BranchListId = Value
        End Set
    End Property

    ''' <summary>
    ''' A varchar column of size 100 that allows NULL; the setter does not enforce the length, so a
    ''' longer string passes through unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.String,  ColumnDescription := "", ColumnName := "Remarks", ColumnOrdinal := 0, ColumnSize := 100, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
    Public Overridable Property Remarks() As [String]
        Get
            Return _Remarks
        End Get
        Set(ByVal value As [String])
            _Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' The foreign key points to b_Code.CodeId, a column whose name differs from this property's,
    ''' so a join or lookup must use CodeId on the target side.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "InstrumentTypeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=True,  FkColumnName := "CodeId", FkTableName := "b_Code",  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property InstrumentTypeId() As [Nullable](Of Int32)
        Get
            Return _InstrumentTypeId
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _InstrumentTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a string in a varchar of size 15, not a number, which keeps leading zeros; length
    ''' is not checked here.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.String,  ColumnDescription := "", ColumnName := "InstrumentNumber", ColumnOrdinal := 0, ColumnSize := 15, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
    Public Overridable Property InstrumentNumber() As [String]
        Get
            Return _InstrumentNumber
        End Get
        Set(ByVal value As [String])
            _InstrumentNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Like TransactionDate, a non-nullable datetime with millisecond scale; no ordering between
    ''' the two dates is checked anywhere in this class.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "InstrumentDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property InstrumentDate() As [Nullable](Of DateTime)
        Get
            Return _InstrumentDate
        End Get
        Set(ByVal value As [Nullable](Of DateTime))
            _InstrumentDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to SQL money (SqlMoney, precision 19), which keeps four decimal places, while a
    ''' Decimal set here can carry more digits than the column stores.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.[Decimal],  ColumnDescription := "", ColumnName := "Amount", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType([Decimal]), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlMoney), CoreDbType := "money")> _
    Public Overridable Property Amount() As [Nullable](Of [Decimal])
        Get
            Return _Amount
        End Get
        Set(ByVal value As [Nullable](Of [Decimal]))
            _Amount = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable int with no foreign key declared in the attribute, unlike the other Id-style
    ''' columns.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property CreatedBy() As [Nullable](Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime; it keeps whatever the caller assigns, so creation time is only recorded
    ''' if some caller supplies it.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property CreatedOn() As [Nullable](Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As [Nullable](Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable int with no foreign key declared, mirroring CreatedBy for the last change.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32,  ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
    Public Overridable Property LastModifiedBy() As [Nullable](Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As [Nullable](Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime for the last change; the class does not update it when any other property
    ''' changes.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False,  HasDefaultValue := False,  DefaultValue := Nothing,  IsReadOnly := False,  IsForeignKey:=False,  FkColumnName := Nothing, FkTableName := Nothing,  NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property LastModifiedOn() As [Nullable](Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As [Nullable](Of DateTime))
            ' Like every setter here it only stores the value, so a subclass overriding this
            ' Overridable property is the one place extra behaviour could be added.
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
