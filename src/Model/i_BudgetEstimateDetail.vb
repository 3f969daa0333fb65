' Holds one row of budget estimate detail data as a plain in-memory object, with each column kept
' in a private nullable field behind a public property. Each property carries an AdDbColumnInfo
' attribute that records that column's database name, type, size, nullability, key and foreign-key
' details. That lets other code map the object to and from a table without hard-coded column
' lists. The class has no methods or validation: values flow in through the constructors or
' setters and come back unchanged through the getters. No call order is required.
Imports System

Namespace Model
	''' <summary>
	''' The class is public and every property is Overridable, so a subclass can change how any
	''' single column is read or written while keeping its attribute metadata on the base
	''' declaration.
	''' </summary>
	Public class i_BudgetEstimateDetail
		''' <summary>
		''' Each field is a Nullable, so Nothing stands for an unset value or a database null rather
		''' than zero or a minimum date.
		''' </summary>
		Private _BudgetEstimateDetailId as Nullable(Of Int32)
		Private _BudgetEstimatetId as Nullable(Of Int32)
		Private _BudgetCategoryId as Nullable(Of Int32)
		Private _AccountHeadId as Nullable(Of Int32)
		''' <summary>
		''' The two amounts are stored independently; nothing here compares them, and any Decimal,
		''' including a negative one, is accepted.
		''' </summary>
		Private _EstimateAmount as Nullable(Of Decimal)
		Private _SanctionAmount as Nullable(Of Decimal)
		''' <summary>
		''' These four audit fields are never filled in by this class; whatever code builds or saves
		''' the object must set them.
		''' </summary>
		Private _CreatedBy as Nullable(Of Int32)
		Private _CreatedOn as Nullable(Of DateTime)
		Private _LastModifiedBy as Nullable(Of Int32)
		Private _LastModifiedOn as Nullable(Of DateTime)

		''' <summary>
		''' Leaves every field Nothing, because a Nullable field starts with HasValue False.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and follow the field order exactly. For example, New(Nothing,
		''' 5, 2, 7, 1000D, 800D, Nothing, Nothing, Nothing, Nothing) gives a detail with no
		''' identity yet, estimate 5, category 2, account head 7, estimate amount 1000 and sanction
		''' amount 800. Swapping two Int32 arguments still compiles, so the order must be checked by
		''' hand.
		''' </summary>
		Public Sub New(budgetestimatedetailid as Nullable(Of Int32), budgetestimatetid as Nullable(Of Int32), budgetcategoryid as Nullable(Of Int32), accountheadid as Nullable(Of Int32), estimateamount as Nullable(Of Decimal), sanctionamount as Nullable(Of Decimal), createdby as Nullable(Of Int32), createdon as Nullable(Of DateTime), lastmodifiedby as Nullable(Of Int32), lastmodifiedon as Nullable(Of DateTime))
			_BudgetEstimateDetailId = budgetestimatedetailid
			_BudgetEstimatetId = budgetestimatetid
			_BudgetCategoryId = budgetcategoryid
			_AccountHeadId = accountheadid
			_EstimateAmount = estimateamount
			_SanctionAmount = sanctionamount
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' The metadata marks this column as the primary key and as an identity, auto-increment,
		''' read-only column that does not accept null. Its value is therefore expected to come from
		''' the database rather than from callers.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "BudgetEstimateDetailId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := true,IsAutoIncrement := true,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := true,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := true,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property BudgetEstimateDetailId() as Nullable(Of Int32)
			Get
				' The getter returns the stored field as is, including Nothing.
				Dim bank as Nullable(Of Int32) = _BudgetEstimateDetailId
				Return bank
			End Get

			Set
				' The setter stores any value, even though the metadata marks the column
				' read-only; the attribute by itself enforces nothing here.
				_BudgetEstimateDetailId = value
			End Set
		End Property

		''' <summary>
		''' The metadata links this property to column BudgetEstimateId of table i_BudgetEstimate,
		''' even though the property and its column are named BudgetEstimatetId.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "BudgetEstimatetId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := true,FkColumnName := "BudgetEstimateId",FkTableName := "i_BudgetEstimate",NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property BudgetEstimatetId() as Nullable(Of Int32)
			Get
				Dim bank as Nullable(Of Int32) = _BudgetEstimatetId
				Return bank
			End Get

			Set
				_BudgetEstimatetId = value
			End Set
		End Property

		''' <summary>
		''' This is a nullable foreign key to column BudgetCategoryId in table g_BudgetCategory, so
		''' a detail may exist without a category.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "BudgetCategoryId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := true,FkColumnName := "BudgetCategoryId",FkTableName := "g_BudgetCategory",NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property BudgetCategoryId() as Nullable(Of Int32)
			Get
				Dim bank as Nullable(Of Int32) = _BudgetCategoryId
				Return bank
			End Get

			Set
				_BudgetCategoryId = value
			End Set
		End Property

		''' <summary>
		''' The metadata marks this foreign key to g_AccountHead as not accepting null, but the
		''' property type still allows Nothing. A value must be supplied by whoever fills the
		''' object.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "AccountHeadId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := true,FkColumnName := "AccountHeadId",FkTableName := "g_AccountHead",NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property AccountHeadId() as Nullable(Of Int32)
			Get
				Dim bank as Nullable(Of Int32) = _AccountHeadId
				Return bank
			End Get

			Set
				_AccountHeadId = value
			End Set
		End Property

		''' <summary>
		''' The metadata maps this column to a money column with an 8-byte size and SqlMoney as the
		''' provider type. The setter does not check that a Decimal fits that column.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Decimal,ColumnDescription := "",ColumnName := "EstimateAmount",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Decimal),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 19,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney),CoreDbType := "money")> _
		Public Overridable Property EstimateAmount() as Nullable(Of Decimal)
			Get
				Dim bank as Nullable(Of Decimal) = _EstimateAmount
				Return bank
			End Get

			Set
				_EstimateAmount = value
			End Set
		End Property

		''' <summary>
		''' This property has the same money metadata as EstimateAmount and is likewise nullable, so
		''' either amount can be absent while the other is present.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Decimal,ColumnDescription := "",ColumnName := "SanctionAmount",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Decimal),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 19,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney),CoreDbType := "money")> _
		Public Overridable Property SanctionAmount() as Nullable(Of Decimal)
			Get
				Dim bank as Nullable(Of Decimal) = _SanctionAmount
				Return bank
			End Get

			Set
				_SanctionAmount = value
			End Set
		End Property

		''' <summary>
		''' This column is a plain int and is not marked as a foreign key, so the metadata declares
		''' no link to any table.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "CreatedBy",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property CreatedBy() as Nullable(Of Int32)
			Get
				Dim bank as Nullable(Of Int32) = _CreatedBy
				Return bank
			End Get

			Set
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' This is the only column whose metadata sets HasDefaultValue to true, so a default is
		''' recorded for it in the database column description.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "CreatedOn",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := true,DefaultValue := 0,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property CreatedOn() as Nullable(Of DateTime)
			Get
				Dim bank as Nullable(Of DateTime) = _CreatedOn
				Return bank
			End Get

			Set
				' Assigning Nothing here clears the stored value; the setter does not fall back to
				' the column default.
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' This property carries the same plain nullable int metadata as CreatedBy and has no
		''' foreign-key link.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "LastModifiedBy",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property LastModifiedBy() as Nullable(Of Int32)
			Get
				Dim bank as Nullable(Of Int32) = _LastModifiedBy
				Return bank
			End Get

			Set
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Unlike CreatedOn, this datetime column records no default, so its value stays Nothing
		''' until a caller assigns one.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "LastModifiedOn",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property LastModifiedOn() as Nullable(Of DateTime)
			Get
				Dim bank as Nullable(Of DateTime) = _LastModifiedOn
				Return bank
			End Get

			Set
				' Nothing in the class updates this value when another property changes, so
				' callers must refresh it themselves.
				_LastModifiedOn = value
			End Set
		End Property

	End Class

End Namespace
