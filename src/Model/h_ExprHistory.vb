' Holds one row of a table that links to h_Employee through EmployeeId and stores an organisation
' name, a designation, a From/To date pair, remarks and four audit columns. Each column is kept in
' a private backing field and exposed through an Overridable property that carries an
' AdDbColumnInfoAttribute recording the column's name, database type, size, nullability and key or
' foreign-key role. The class runs no logic of its own: no validation, change tracking or data
' access, so length limits, required values and date order are left to callers or the database. An
' instance can be created empty and filled property by property, or filled in one step through the
' full constructor.
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace Model
	''' <summary>
	''' A plain data holder; because every property is Overridable, a subclass can intercept gets
	''' and sets without changing this class.
	''' </summary>
	Public Class h_ExprHistory

		''' <summary>
		''' Nullable so an object that has not been saved yet can hold Nothing here; the attribute
		''' on ExprHistoryId marks the column as identity, auto-increment and read-only, so its
		''' value comes from the database rather than from the caller.
		''' </summary>
		Private _ExprHistoryId As System.Nullable(Of Integer)
		Private _EmployeeId As System.Nullable(Of Integer)
		Private _PrevOrgName As String
		Private _PrevOrgDesig As String
		Private _PrevOrgFrom As System.Nullable(Of DateTime)
		Private _PrevOrgTo As System.Nullable(Of DateTime)
		Private _Remarks As String
		Private _CreatedBy As System.Nullable(Of Integer)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Private _LastModifiedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' Leaves every nullable field with HasValue False and every string as Nothing, which suits
		''' code that creates the object first and sets properties afterwards.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and stored in declaration order with no checks; prevorgfrom and
		''' prevorgto share a type, as do createdby and lastmodifiedby, so swapping either pair
		''' compiles silently and stores the values the wrong way round.
		''' </summary>
		Public Sub New(ByVal exprhistoryid As System.Nullable(Of Integer), ByVal employeeid As System.Nullable(Of Integer), ByVal prevorgname As String, ByVal prevorgdesig As String, ByVal prevorgfrom As System.Nullable(Of DateTime), ByVal prevorgto As System.Nullable(Of DateTime), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			_ExprHistoryId = exprhistoryid
			_EmployeeId = employeeid
			_PrevOrgName = prevorgname
			_PrevOrgDesig = prevorgdesig
			_PrevOrgFrom = prevorgfrom
			_PrevOrgTo = prevorgto
			_Remarks = remarks
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
		
		''' <summary>
		''' Marked as the primary key and as identity, auto-increment and read-only, which tells
		''' attribute-driven code to treat this value as generated rather than as something to
		''' write.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "ExprHistoryId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey := True, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ExprHistoryId() As System.Nullable(Of Integer)
			Get
				Return _ExprHistoryId
			End Get 
			Set
				_ExprHistoryId = Value
			End Set 
		End Property
		
		''' <summary>
		''' Marked as a foreign key to EmployeeId in h_Employee and with AllowDbNull False; the
		''' Nullable(Of Integer) type does not enforce this, so callers must set a value before the
		''' row is written.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "EmployeeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
			Get
				Return _EmployeeId
			End Get 
			Set
				_EmployeeId = Value
			End Set 
		End Property
		
		''' <summary>
		''' The attribute gives a varchar column of size 30 that does not allow nulls, but the
		''' setter neither trims nor checks length, so a 35-character name is held unchanged in the
		''' object.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "PrevOrgName", ColumnOrdinal := 0, ColumnSize := 30, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property PrevOrgName() As String
			Get
				Return _PrevOrgName
			End Get 
			Set
				_PrevOrgName = Value
			End Set 
		End Property
		
		''' <summary>
		''' Same limits as PrevOrgName: varchar of size 30, nulls not allowed, and no length check
		''' in the setter.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "PrevOrgDesig", ColumnOrdinal := 0, ColumnSize := 30, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property PrevOrgDesig() As String
			Get
				Return _PrevOrgDesig
			End Get 
			Set
				_PrevOrgDesig = Value
			End Set 
		End Property
		
		''' <summary>
		''' A datetime column that does not allow nulls; Nothing stands for an unset value, since
		''' the default DateTime.MinValue lies outside the range SqlDateTime accepts.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "PrevOrgFrom", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property PrevOrgFrom() As System.Nullable(Of DateTime)
			Get
				Return _PrevOrgFrom
			End Get 
			Set
				_PrevOrgFrom = Value
			End Set 
		End Property
		
		''' <summary>
		''' Paired with PrevOrgFrom, but nothing here checks that PrevOrgTo is on or after
		''' PrevOrgFrom; that ordering has to be checked wherever the pair is set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "PrevOrgTo", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property PrevOrgTo() As System.Nullable(Of DateTime)
			Get
				Return _PrevOrgTo
			End Get 
			Set
				_PrevOrgTo = Value
			End Set 
		End Property
		
		''' <summary>
		''' Unlike the organisation and date columns, this one allows nulls and is sized 255, so
		''' leaving Remarks as Nothing matches the column's own rule.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "Remarks", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Remarks() As String
			Get
				Return _Remarks
			End Get 
			Set
				_Remarks = Value
			End Set 
		End Property
		
		''' <summary>
		''' The first of four audit columns; all four allow nulls, and this class never fills them,
		''' so whoever saves the row decides whether they are set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get 
			Set
				_CreatedBy = Value
			End Set 
		End Property
		
		''' <summary>
		''' The only column in the class whose attribute sets HasDefaultValue True, which lets
		''' attribute-driven code leave it out when it is Nothing and rely on the column's default.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := True, DefaultValue := 0, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get 
			Set
				_CreatedOn = Value
			End Set 
		End Property
		
		''' <summary>
		''' Integer audit column paired with LastModifiedOn; nothing here keeps the two in step, so
		''' one can be set while the other stays Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get 
			Set
				_LastModifiedBy = Value
			End Set 
		End Property
		
		''' <summary>
		''' Allows nulls and has no default recorded, so a row that has never been modified can keep
		''' Nothing here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get 
			Set
				_LastModifiedOn = Value
			End Set 
		End Property
	End Class
End Namespace
