Namespace Model

	''' <summary>
	''' Each instance holds one row of i_Item. Every property is Overridable and carries an
	''' AdDbColumnInfoAttribute that gives the column name, SQL type, size and nullability to the
	''' data layer. Value-type properties use Nullable so the object can represent an unset value,
	''' even for the four columns that reject NULL.
	''' </summary>
	Public Class i_Item

		''' <summary>
		''' The parameterless constructor leaves every property Nothing, including the key and the
		''' NOT NULL columns. Callers fill them through the setters.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and follow the property order, from ItemId through
		''' LastModifiedOn. Nothing is checked here, so Nothing for Code, Type or either foreign key
		''' is accepted even though those columns reject NULL.
		''' </summary>
		Public Sub New(ByVal itemid As System.Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal unitofmeasurementid As System.Nullable(Of Integer), ByVal inventorycategoryid As System.Nullable(Of Integer), ByVal percentage As System.Nullable(Of Decimal), ByVal salvagevalue As System.Nullable(Of Decimal), ByVal lastdepriciationdate As System.Nullable(Of DateTime), ByVal type As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			' Fields are assigned directly rather than through the Overridable properties, so a
			' subclass that overrides a setter does not see values passed to this constructor.
			_ItemId = itemid
			_Code = code
			_Name = name
			_UnitOfMeasurementId = unitofmeasurementid
			_InventoryCategoryId = inventorycategoryid
			_Percentage = percentage
			_SalvageValue = salvagevalue
			_LastDepriciationDate = lastdepriciationdate
			_Type = type
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		'/// <summary>
		'/// Name:ItemId
		'/// Description:This represents the entity property which maps to the ItemId column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Integer)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ItemId() As System.Nullable(Of Integer)
		Get
			Return _ItemId
		End Get
		Set
			' The attribute marks ItemId as identity, auto-increment, primary key and read-only,
			' so the database supplies its value. The column rejects NULL, but the property still
			' holds Nothing on an instance built with the parameterless constructor.
			_ItemId = Value
		End Set
		End Property
		Private _ItemId As System.Nullable(Of Integer)

		
		
		'/// <summary>
		'/// Name:Code
		'/// Description:This represents the entity property which maps to the Code column of the type i_Item
		'/// </summary>
		'/// <value>Type: string</value>
		'/// <remarks>Nullable:false</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Code() As String
		Get
			Return _Code
		End Get
		Set
			' The column is varchar(10) NOT NULL. Code must be set and hold at most 10 characters,
			' and since varchar is non-Unicode, characters outside the column's code page are not
			' preserved.
			_Code = Value
		End Set
		End Property
		Private _Code As String

		
		
		'/// <summary>
		'/// Name:Name
		'/// Description:This represents the entity property which maps to the Name column of the type i_Item
		'/// </summary>
		'/// <value>Type: string</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Name() As String
		Get
			Return _Name
		End Get
		Set
			' The column is varchar(100) and accepts NULL. The limit is 100 characters, and the
			' same non-Unicode storage applies as for Code.
			_Name = Value
		End Set
		End Property
		Private _Name As String

		
		
		'/// <summary>
		'/// Name:UnitOfMeasurementId
		'/// Description:This represents the entity property which maps to the UnitOfMeasurementId column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Integer)</value>
		'/// <remarks>Nullable:false</remarks>
		'/// <remarks>ForeignKey: i_UnitOfMeasurement.UnitOfMeasurementId</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="UnitOfMeasurementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="UnitOfMeasurementId", FkTableName:="i_UnitOfMeasurement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property UnitOfMeasurementId() As System.Nullable(Of Integer)
		Get
			Return _UnitOfMeasurementId
		End Get
		Set
			' This is a foreign key to i_UnitOfMeasurement.UnitOfMeasurementId, and the column
			' rejects NULL. The value must be an id that already exists in that table.
			_UnitOfMeasurementId = Value
		End Set
		End Property
		Private _UnitOfMeasurementId As System.Nullable(Of Integer)

		
		
		'/// <summary>
		'/// Name:InventoryCategoryId
		'/// Description:This represents the entity property which maps to the InventoryCategoryId column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Integer)</value>
		'/// <remarks>Nullable:false</remarks>
		'/// <remarks>ForeignKey: g_InventoryCategory.InventoryCategoryId</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="InventoryCategoryId", FkTableName:="g_InventoryCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property InventoryCategoryId() As System.Nullable(Of Integer)
		Get
			Return _InventoryCategoryId
		End Get
		Set
			' This is a foreign key to g_InventoryCategory.InventoryCategoryId, and the column
			' rejects NULL. The value must be an id that already exists in that table.
			_InventoryCategoryId = Value
		End Set
		End Property
		Private _InventoryCategoryId As System.Nullable(Of Integer)

		
		
		'/// <summary>
		'/// Name:Percentage
		'/// Description:This represents the entity property which maps to the Percentage column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Decimal)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property Percentage() As System.Nullable(Of Decimal)
		Get
			Return _Percentage
		End Get
		Set
			' The column is numeric(4,2): two integer digits and two decimals, so the range is
			' -99.99 to 99.99. For example, 12.5 is held as 12.50, and 150 does not fit.
			_Percentage = Value
		End Set
		End Property
		Private _Percentage As System.Nullable(Of Decimal)

		
		
		'/// <summary>
		'/// Name:SalvageValue
		'/// Description:This represents the entity property which maps to the SalvageValue column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Decimal)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SalvageValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property SalvageValue() As System.Nullable(Of Decimal)
		Get
			Return _SalvageValue
		End Get
		Set
			' The column is SQL Server money, which keeps four decimal places whatever the
			' attribute's NumericScale says. A Decimal with more places does not keep them once
			' stored.
			_SalvageValue = Value
		End Set
		End Property
		Private _SalvageValue As System.Nullable(Of Decimal)

		
		
		'/// <summary>
		'/// Name:LastDepriciationDate
		'/// Description:This represents the entity property which maps to the LastDepriciationDate column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of DateTime)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastDepriciationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastDepriciationDate() As System.Nullable(Of DateTime)
		Get
			Return _LastDepriciationDate
		End Get
		Set
			' The datetime column has a resolution of about 3.33 milliseconds, so a value read
			' back can differ in its last milliseconds from the one set. DateTime.MinValue lies
			' below the datetime range, so Nothing is how this column can hold no date.
			_LastDepriciationDate = Value
		End Set
		End Property
		Private _LastDepriciationDate As System.Nullable(Of DateTime)

		
		
		'/// <summary>
		'/// Name:Type
		'/// Description:This represents the entity property which maps to the Type column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Boolean)</value>
		'/// <remarks>Nullable:false</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property Type() As System.Nullable(Of Boolean)
		Get
			Return _Type
		End Get
		Set
			' The column is a NOT NULL bit, so Nothing here cannot be written. The property must
			' be True or False before the row is saved.
			_Type = Value
		End Set
		End Property
		Private _Type As System.Nullable(Of Boolean)

		
		
		'/// <summary>
		'/// Name:CreatedBy
		'/// Description:This represents the entity property which maps to the CreatedBy column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Integer)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set
			' CreatedBy is a nullable int with no foreign key declared, so nothing in this mapping
			' ties it to a user table.
			_CreatedBy = Value
		End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Integer)

		
		
		'/// <summary>
		'/// Name:CreatedOn
		'/// Description:This represents the entity property which maps to the CreatedOn column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of DateTime)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set
			' CreatedOn is the only column in this class marked with a database default
			' (HasDefaultValue). The other audit fields have none.
			_CreatedOn = Value
		End Set
		End Property
		Private _CreatedOn As System.Nullable(Of DateTime)

		
		
		'/// <summary>
		'/// Name:LastModifiedBy
		'/// Description:This represents the entity property which maps to the LastModifiedBy column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of Integer)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set
			' LastModifiedBy is mapped like CreatedBy: a nullable int with no foreign key
			' declared.
			_LastModifiedBy = Value
		End Set
		End Property
		Private _LastModifiedBy As System.Nullable(Of Integer)

		
		
		'/// <summary>
		'/// Name:LastModifiedOn
		'/// Description:This represents the entity property which maps to the LastModifiedOn column of the type i_Item
		'/// </summary>
		'/// <value>Type: system.Nullable(Of DateTime)</value>
		'/// <remarks>Nullable:true</remarks>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set
			_LastModifiedOn = Value
		End Set
		End Property
		Private _LastModifiedOn As System.Nullable(Of DateTime)

		
	End Class
End Namespace
