Namespace Model
''' <summary>
''' Holds one row of a general-ledger entry table as a mutable record. Each column is kept in a
''' private nullable field and exposed through an Overridable property. Each property's
''' AdDbColumnInfoAttribute records the column name, database type, size, key flags and nullability.
''' The class performs no validation, conversion or change tracking of its own.
''' </summary>
Public Class x_GLEntry

    ''' <summary>
    ''' Every value-type field is Nullable, so Nothing means "not set" and is distinct from zero or
    ''' DateTime.MinValue. A freshly constructed instance starts with all twelve fields at Nothing.
    ''' </summary>
    Private _GLEntryId As Int32?
    Private _TransactionDate As DateTime?
    Private _AccountHeadId As Int32?
    ''' <summary>
    ''' Kept as Decimal to match the money column declared on the TransactionAmount property below.
    ''' </summary>
    Private _TransactionAmount As Decimal?
    Private _TransactionType As Int32?
    Private _ModeOfTransaction As Int32?
    ''' <summary>
    ''' A reference type, so like the nullable fields it stays Nothing until assigned.
    ''' </summary>
    Private _Narration As String
    Private _OrgElementId As Int32?
    ''' <summary>
    ''' The four audit fields from here down are the only columns whose metadata sets
    ''' AllowDbNull:=True. Every other column is declared non-nullable.
    ''' </summary>
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?


    ''' <summary>
    ''' Leaves every field at Nothing so callers can fill the record one property at a time.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field in declaration order, with no checks. Any
    ''' argument may be Nothing, and strings are stored without trimming or length limits. Callers
    ''' must keep this exact order, because several neighbouring parameters share the type Int32?.
    ''' Swapping accountheadid and transactiontype, for example, still compiles and silently stores
    ''' each value in the other's column.
    ''' </summary>
    Public Sub New(ByVal glentryid As Int32?, ByVal transactiondate As DateTime?, ByVal accountheadid As Int32?, ByVal transactionamount As Decimal?, ByVal transactiontype As Int32?, ByVal modeoftransaction As Int32?, ByVal narration As String, ByVal orgelementid As Int32?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        _GLEntryId = glentryid
        _TransactionDate = transactiondate
        _AccountHeadId = accountheadid
        _TransactionAmount = transactionamount
        _TransactionType = transactiontype
        _ModeOfTransaction = modeoftransaction
        _Narration = narration
        _OrgElementId = orgelementid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The metadata marks GLEntryId as primary key, identity, auto-increment and read-only. The
    ''' property still has a public setter, so code can assign the value directly.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="GLEntryId", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=True,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=True, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [GLEntryId]() As Int32?
        Get
            ' Returns the field as stored, so Nothing here means no key has been assigned to this
            ' instance.
            Return _GLEntryId
        End Get
        Set(ByVal value As Int32?)
            ' Stores the value as given; nothing is compared, validated or recorded as changed.
            _GLEntryId = value
        End Set
    End Property
    ''' <summary>
    ''' SQL Server datetime has a narrower range than .NET DateTime, so DateTime.MinValue falls
    ''' outside it. It also rounds times to .000, .003 or .007 second steps, so 10:00:00.001 comes
    ''' back as 10:00:00.000. The property type still allows Nothing, although the column metadata
    ''' says AllowDbNull False.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnName:="TransactionDate", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=23,
    NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [TransactionDate]() As DateTime?
        Get
            Return _TransactionDate
        End Get
        Set(ByVal value As DateTime?)
            _TransactionDate = value
        End Set
    End Property
    ''' <summary>
    ''' The metadata declares a foreign key to AccountHeadId in g_AccountHead with AllowDbNull
    ''' False. A persisted entry therefore needs an account head id, even though the property type
    ''' allows Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="AccountHeadId", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=True, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead")>
    Public Overridable Property [AccountHeadId]() As Int32?
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As Int32?)
            _AccountHeadId = value
        End Set
    End Property
    ''' <summary>
    ''' Mapped to a money column, which keeps four decimal places. A Decimal such as 12.34567 is
    ''' therefore stored as 12.3457 and will differ when read back.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnName:="TransactionAmount", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=19,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [TransactionAmount]() As Decimal?
        Get
            Return _TransactionAmount
        End Get
        Set(ByVal value As Decimal?)
            _TransactionAmount = value
        End Set
    End Property
    ''' <summary>
    ''' A plain integer code with no enum or range check in this class, so any Int32 value,
    ''' including negatives, is accepted.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="TransactionType", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [TransactionType]() As Int32?
        Get
            Return _TransactionType
        End Get
        Set(ByVal value As Int32?)
            _TransactionType = value
        End Set
    End Property
    ''' <summary>
    ''' The same shape as TransactionType: an unconstrained Int32? whose column metadata says
    ''' AllowDbNull False.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="ModeOfTransaction", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [ModeOfTransaction]() As Int32?
        Get
            Return _ModeOfTransaction
        End Get
        Set(ByVal value As Int32?)
            _ModeOfTransaction = value
        End Set
    End Property
    ''' <summary>
    ''' The metadata declares a varchar of ColumnSize 100. The setter does not enforce that limit,
    ''' so longer text is passed on unchanged to whatever persists the record. Varchar is also
    ''' non-Unicode.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnName:="Narration", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=255,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar", ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [Narration]() As String
        Get
            ' Returns the stored reference itself; Nothing is returned as is, not converted to an
            ' empty string.
            Return _Narration
        End Get
        Set(ByVal value As String)
            _Narration = value
        End Set
    End Property
    ''' <summary>
    ''' A foreign key to OrgElementId in g_OrgElement, non-nullable in its metadata, mirroring the
    ''' AccountHeadId mapping.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="OrgElementId", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=True, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement")>
    Public Overridable Property [OrgElementId]() As Int32?
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As Int32?)
            _OrgElementId = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable in both the field and the column metadata, so leaving it Nothing agrees with the
    ''' schema description.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="CreatedBy", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [CreatedBy]() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Int32?)
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' The same datetime range and millisecond rounding described for TransactionDate apply here,
    ''' but this column allows null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnName:="CreatedOn", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=23,
    NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [CreatedOn]() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing in this class keeps the modification pair in step with the creation pair. Setting
    ''' LastModifiedBy does not touch LastModifiedOn or either Created field.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnName:="LastModifiedBy", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=10,
    NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [LastModifiedBy]() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same datetime mapping as CreatedOn. The class does not compare the two, so a
    ''' modification time earlier than the creation time is accepted.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnName:="LastModifiedOn", ColumnOrdinal:=0,
    ColumnDescription:="", IsPrimaryKey:=False,
    HasDefaultValue:=False, IsForeignKey:=False, NumericPrecision:=23,
    NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)>
    Public Overridable Property [LastModifiedOn]() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            ' Like every setter in the class, this one only overwrites the field and raises no
            ' notification. Overriding subclasses can add behaviour because each property is
            ' Overridable.
            _LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
