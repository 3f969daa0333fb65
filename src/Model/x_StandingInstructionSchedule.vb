' Holds one row of a standing-instruction schedule as a plain in-memory object: twelve nullable
' properties, each backed by a private field and tagged with an AdDbColumnInfoAttribute recording
' the column name, DbType, size, nullability and key or foreign-key flags. No member reads or
' changes anything except its own field, so there is no shared state between properties and no
' required call order. An object is built either empty, with every field left Nothing, or filled
' in one call through the twelve-argument constructor. After that, callers read and write the
' properties freely, and because each property is Overridable, a derived class can intercept
' access to any single column.
Namespace Model
''' <summary>
''' Every property is Nullable, even the five whose metadata says AllowDbNull False (the key,
''' StandingInstructionId, SerialNumber, ScheduleExecutionDate and ExecutedFlag). For those,
''' HasValue False means no value has been supplied yet, not that the column holds NULL, so check
''' HasValue before relying on them.
''' </summary>
Public Class x_StandingInstructionSchedule
	
#Region "Constructors"
	''' <summary>
	''' Leaves all twelve backing fields at Nothing, so every property reports HasValue False until
	''' something assigns it.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are positional and follow the property order of the class. Several neighbours
	''' share the type Nullable(Of Integer), so swapping two of them, for example debittransactionid
	''' and credittransactionid, compiles silently and stores each id in the other column. Pass
	''' Nothing for any value not known yet, such as the key, which the metadata marks as an
	''' identity column.
	''' </summary>
	Public Sub New ( _
		ByVal standinginstructionscheduleid As System.Nullable(Of Integer), _
		ByVal standinginstructionid As System.Nullable(Of Integer), _
		ByVal serialnumber As System.Nullable(Of Integer), _
		ByVal scheduleexecutiondate As System.Nullable(Of DateTime), _
		ByVal executedflag As System.Nullable(Of Boolean), _
		ByVal debittransactionid As System.Nullable(Of Integer), _
		ByVal credittransactionid As System.Nullable(Of Integer), _
		ByVal createdby As System.Nullable(Of Integer), _
		ByVal createdon As System.Nullable(Of DateTime), _
		ByVal lastmodifiedby As System.Nullable(Of Integer), _
		ByVal lastmodifiedon As System.Nullable(Of DateTime), _
		ByVal dopost As System.Nullable(Of Integer) _
	)
		' Values go straight into the backing fields, not through the properties, so a setter
		' overridden in a derived class is not run during construction.
		_StandingInstructionScheduleId = standinginstructionscheduleid
		_StandingInstructionId = standinginstructionid
		_SerialNumber = serialnumber
		_ScheduleExecutionDate = scheduleexecutiondate
		_ExecutedFlag = executedflag
		_DebitTransactionId = debittransactionid
		_CreditTransactionId = credittransactionid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
		_DoPost = dopost
	End Sub

#End Region


#Region "Public Properties"
	''' <summary>
	''' The metadata flags this column as primary key, identity, auto-increment and read-only. The
	''' setter below stores any value it is given without consulting these flags.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "StandingInstructionScheduleId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := True, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [StandingInstructionScheduleId]() As System.Nullable(Of Integer)
		Get
			Return _StandingInstructionScheduleId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_StandingInstructionScheduleId = value
		End Set
	End Property
	Private _StandingInstructionScheduleId As System.Nullable(Of Integer)
	''' <summary>
	''' This is the only column declared a foreign key. It points at the StandingInstructionId
	''' column of x_StandingInstruction, and because it is also marked non-null, a stored row
	''' carries exactly one parent id.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "StandingInstructionId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := True, FkColumnName := "StandingInstructionId", FkTableName := "x_StandingInstruction", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [StandingInstructionId]() As System.Nullable(Of Integer)
		Get
			Return _StandingInstructionId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_StandingInstructionId = value
		End Set
	End Property
	Private _StandingInstructionId As System.Nullable(Of Integer)
	''' <summary>
	''' This is a non-null int whose metadata has IsUnique False, so nothing in this class or its
	''' metadata stops two entries from sharing the same serial number.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "SerialNumber", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [SerialNumber]() As System.Nullable(Of Integer)
		Get
			Return _SerialNumber
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_SerialNumber = value
		End Set
	End Property
	Private _SerialNumber As System.Nullable(Of Integer)
	''' <summary>
	''' Maps to a SQL datetime with precision 23 and scale 3. A .NET DateTime carrying finer ticks
	''' than that type holds may read back rounded after a round trip through the database.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "ScheduleExecutionDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
	Public Overridable Property [ScheduleExecutionDate]() As System.Nullable(Of DateTime)
		Get
			Return _ScheduleExecutionDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_ScheduleExecutionDate = value
		End Set
	End Property
	Private _ScheduleExecutionDate As System.Nullable(Of DateTime)
	''' <summary>
	''' Stored as a one-byte SQL bit that the metadata marks non-null, but held here as Nullable(Of
	''' Boolean). In memory it therefore has three states: True, False, and Nothing for not yet set.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Boolean, ColumnDescription := "", ColumnName := "ExecutedFlag", ColumnOrdinal := 0, ColumnSize := 1, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Boolean), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
	Public Overridable Property [ExecutedFlag]() As System.Nullable(Of Boolean)
		Get
			Return _ExecutedFlag
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			_ExecutedFlag = value
		End Set
	End Property
	Private _ExecutedFlag As System.Nullable(Of Boolean)
	''' <summary>
	''' Nullable in both the metadata and the property type, so Nothing is a legitimate stored value
	''' here. The metadata does not declare this column a foreign key.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "DebitTransactionId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [DebitTransactionId]() As System.Nullable(Of Integer)
		Get
			Return _DebitTransactionId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_DebitTransactionId = value
		End Set
	End Property
	Private _DebitTransactionId As System.Nullable(Of Integer)
	''' <summary>
	''' Same shape as DebitTransactionId: a nullable int with no foreign-key flag. The two are
	''' independent, so either, both or neither may hold a value.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "CreditTransactionId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [CreditTransactionId]() As System.Nullable(Of Integer)
		Get
			Return _CreditTransactionId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_CreditTransactionId = value
		End Set
	End Property
	Private _CreditTransactionId As System.Nullable(Of Integer)
	''' <summary>
	''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are all nullable, and this class
	''' never fills them itself. They hold only what the constructor or a caller assigns.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [CreatedBy]() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property
	Private _CreatedBy As System.Nullable(Of Integer)
	''' <summary>
	''' Uses the same datetime mapping as ScheduleExecutionDate, except that AllowDbNull is True
	''' here, so Nothing is permitted by the metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
	Public Overridable Property [CreatedOn]() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property
	Private _CreatedOn As System.Nullable(Of DateTime)
	''' <summary>
	''' A nullable int like CreatedBy; it is not changed automatically when other properties are
	''' modified.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [LastModifiedBy]() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property
	Private _LastModifiedBy As System.Nullable(Of Integer)
	''' <summary>
	''' Nothing updates this when another property changes, so it keeps its constructor or last
	''' assigned value until a caller sets it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
	Public Overridable Property [LastModifiedOn]() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property
	Private _LastModifiedOn As System.Nullable(Of DateTime)
	''' <summary>
	''' A nullable int column. Nothing in this class restricts its range, so any Integer or Nothing
	''' is accepted and kept as given.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "DoPost", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
	Public Overridable Property [DoPost]() As System.Nullable(Of Integer)
		Get
			Return _DoPost
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_DoPost = value
		End Set
	End Property
	''' <summary>
	''' Like every other backing field, it starts as Nothing and changes only through its property
	''' or the constructor.
	''' </summary>
	Private _DoPost As System.Nullable(Of Integer)
#End Region


End Class
End Namespace
