' Holds one activity-history row as an in-memory object whose twelve private fields map one-to-one
' onto database columns. Values go in through the parameterless constructor plus property setters,
' or all at once through the twelve-argument constructor, and come out through the property
' getters. No member calls another and instances share no state, so calls need no particular
' order. Each public property carries an AdDbColumnInfo attribute recording the column name,
' database type, size, nullability and key or foreign-key details, for code that reads those
' attributes to map rows to properties.
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' Getters return the backing field as is and setters store the value unchanged, with no
''' validation, change tracking or events. Every property is Overridable, so a derived class can
''' replace any getter or setter.
''' </summary>
Public Class x_GLActivityHistory

    ''' <summary>
    ''' Stays Nothing after the parameterless constructor until something assigns it; its column is
    ''' marked identity, auto-increment and read-only.
    ''' </summary>
    Private _GLActivityHistoryId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Id of the related g_OrgElement row, per the attribute on OrgElementId.
    ''' </summary>
    Private _OrgElementId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Id of the related g_AccountHead row, per the attribute on AccountHeadId.
    ''' </summary>
    Private _AccountHeadId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Defaults to Nothing, not an empty string, when the parameterless constructor is used.
    ''' </summary>
    Private _ActivityDescription As String

    ''' <summary>
    ''' Refers to CodeId in b_Code, although the property name does not say so.
    ''' </summary>
    Private _ActivityCode As System.Nullable(Of Integer)

    ''' <summary>
    ''' ActivityFromDate and ActivityUptoDate are independent here; either may be Nothing and no
    ''' ordering between them is enforced.
    ''' </summary>
    Private _ActivityFromDate As System.Nullable(Of DateTime)

    Private _ActivityUptoDate As System.Nullable(Of DateTime)

    Private _ActivityDate As System.Nullable(Of DateTime)

    ''' <summary>
    ''' The four audit fields are never filled by this class itself; whatever callers pass is kept
    ''' as is.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)

    Private _CreatedOn As System.Nullable(Of DateTime)

    Private _LastModifiedBy As System.Nullable(Of Integer)

    Private _LastModifiedOn As System.Nullable(Of DateTime)


    ''' <summary>
    ''' Leaves every field at its default, so all twelve properties read Nothing until set.
    ''' </summary>
    Public Sub New()
      '	Initialization of the Entity Model occurs here.	Left empty intentionally.	
    End Sub


    ''' <summary>
    ''' Arguments are positional and several share a type, so swapping two of them compiles
    ''' silently; passing orgelementid and accountheadid in reverse order stores each id in the
    ''' other's field.
    ''' </summary>
    Public Sub New(ByVal glactivityhistoryid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal activitydescription As String, ByVal activitycode As System.Nullable(Of Integer), ByVal activityfromdate As System.Nullable(Of DateTime), ByVal activityuptodate As System.Nullable(Of DateTime), ByVal activitydate As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))

      ' Each argument is copied straight into its field with no checks, so Nothing is accepted for
      ' every column, including those whose attribute says AllowDbNull:=False.
      _GLActivityHistoryId = glactivityhistoryid

      _OrgElementId = orgelementid

      _AccountHeadId = accountheadid

      _ActivityDescription = activitydescription

      _ActivityCode = activitycode

      _ActivityFromDate = activityfromdate

      _ActivityUptoDate = activityuptodate

      _ActivityDate = activitydate

      _CreatedBy = createdby

      _CreatedOn = createdon

      _LastModifiedBy = lastmodifiedby

      _LastModifiedOn = lastmodifiedon

    End Sub


    ''' <summary>
    ''' Marks the primary-key column as identity, auto-increment, read-only and not nullable; the
    ''' setter below still accepts any value, including Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GLActivityHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property GLActivityHistoryId() As System.Nullable(Of Integer)
      Get
        Return _GLActivityHistoryId
      End Get
      Set(ByVal Value As System.Nullable(Of Integer))

        _GLActivityHistoryId = Value

      End Set
    End Property

    ''' <summary>
    ''' Foreign key to OrgElementId in g_OrgElement; the column disallows nulls while the property
    ''' type still allows Nothing, and no check here bridges the two.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
      Get
        Return _OrgElementId
      End Get
      Set(ByVal Value As System.Nullable(Of Integer))

        _OrgElementId = Value

      End Set
    End Property

    ''' <summary>
    ''' Foreign key to AccountHeadId in g_AccountHead; like OrgElementId it is non-nullable in the
    ''' column but Nothing passes through this setter unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
      Get
        Return _AccountHeadId
      End Get
      Set(ByVal Value As System.Nullable(Of Integer))

        _AccountHeadId = Value

      End Set
    End Property

    ''' <summary>
    ''' Maps to a varchar column of size 50 that disallows nulls; the setter stores longer strings
    ''' in full, so any truncation or rejection happens outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ActivityDescription", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ActivityDescription() As String
      Get
        Return _ActivityDescription
      End Get
      Set(ByVal Value As String)

        _ActivityDescription = Value

      End Set
    End Property

    ''' <summary>
    ''' Nullable foreign key whose target column is CodeId in b_Code, so the name on each side of
    ''' the link differs.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ActivityCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ActivityCode() As System.Nullable(Of Integer)
      Get
        Return _ActivityCode
      End Get
      Set(ByVal Value As System.Nullable(Of Integer))

        _ActivityCode = Value

      End Set
    End Property

    ''' <summary>
    ''' Uses SqlDateTime as the provider-specific type; a DateTime earlier than 1753 fits in this
    ''' property but lies outside SqlDateTime's range.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ActivityFromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ActivityFromDate() As System.Nullable(Of DateTime)
      Get
        Return _ActivityFromDate
      End Get
      Set(ByVal Value As System.Nullable(Of DateTime))

        _ActivityFromDate = Value

      End Set
    End Property

    ''' <summary>
    ''' Same datetime mapping as ActivityFromDate; together the two mark the ends of a date range
    ''' that this class never compares.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ActivityUptoDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ActivityUptoDate() As System.Nullable(Of DateTime)
      Get
        Return _ActivityUptoDate
      End Get
      Set(ByVal Value As System.Nullable(Of DateTime))

        _ActivityUptoDate = Value

      End Set
    End Property

    ''' <summary>
    ''' A single nullable date kept separately from the from and upto dates, with no rule here tying
    ''' it to that range.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ActivityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ActivityDate() As System.Nullable(Of DateTime)
      Get
        Return _ActivityDate
      End Get
      Set(ByVal Value As System.Nullable(Of DateTime))

        _ActivityDate = Value

      End Set
    End Property

    ''' <summary>
    ''' Plain nullable int with no foreign key recorded in the attribute, unlike OrgElementId and
    ''' AccountHeadId.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
      Get
        Return _CreatedBy
      End Get
      Set(ByVal Value As System.Nullable(Of Integer))

        _CreatedBy = Value

      End Set
    End Property

    ''' <summary>
    ''' Nullable datetime column; the class never stamps it automatically, so it stays Nothing
    ''' unless a caller sets it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
      Get
        Return _CreatedOn
      End Get
      Set(ByVal Value As System.Nullable(Of DateTime))

        _CreatedOn = Value

      End Set
    End Property

    ''' <summary>
    ''' Same mapping as CreatedBy; no foreign key is recorded for it either.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
      Get
        Return _LastModifiedBy
      End Get
      Set(ByVal Value As System.Nullable(Of Integer))

        _LastModifiedBy = Value

      End Set
    End Property

    ''' <summary>
    ''' Like CreatedOn, not updated when other properties change; callers must set it themselves if
    ''' it should track edits.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
      Get
        Return _LastModifiedOn
      End Get
      Set(ByVal Value As System.Nullable(Of DateTime))

        _LastModifiedOn = Value

      End Set
    End Property


End Class
End Namespace
