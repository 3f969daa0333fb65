' Holds one detail row as a plain data object with eight nullable values. Each property is marked
' with AdDbColumnInfoAttribute, which describes its database column: type, size, nullability, key
' and foreign-key links. The class itself does no validation, conversion or defaulting, so those
' rules rest with whatever code reads the attributes.
Namespace Model
Public Class i_ObjectDetail

#Region "Constructors"

	''' <summary>
	''' Leaves every field Nothing, so an instance can be built empty and filled property by
	''' property.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Every argument is nullable, so Nothing can be passed for any column, including the identity
	''' key.
	''' </summary>
	Public Sub New(ByVal objectdetailid As Integer?, _
				   ByVal objectid As Integer?, _
				   ByVal itemid As Integer?, _
				   ByVal paramvalue As String, _
				   ByVal createdby As Integer?, _
				   ByVal createdon As Date?, _
				   ByVal lastmodifiedby As Integer?, _
				   ByVal lastmodifiedon As Date?)
		' Assigns the backing fields directly rather than the Overridable properties, so setter
		' overrides in a subclass do not run during construction.
		Me._ObjectDetailId = objectdetailid
		Me._ObjectId = objectid
		Me._ItemId = itemid
		Me._ParamValue = paramvalue
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region "Properties"

	''' <summary>
	''' Nothing means no key value is held yet.
	''' </summary>
	Private _ObjectDetailId As Integer?
	''' <summary>
	''' The metadata marks this column as primary key, identity, auto-increment, read-only and
	''' non-null, meaning the database supplies its value; the public setter still accepts any
	''' value, and nothing here enforces the read-only flag.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ObjectDetailId", ColumnOrdinal:=0, ColumnSize:=4, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
	 DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
	 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ObjectDetailId() As Integer?
		Get
			Return _ObjectDetailId
		End Get
		Set(ByVal value As Integer?)
			_ObjectDetailId = value
		End Set
	End Property

	Private _ObjectId As Integer?
	''' <summary>
	''' Declared as a nullable foreign key to the ObjectId column of i_Object; no check here
	''' confirms the referenced row exists.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ObjectId", ColumnOrdinal:=0, ColumnSize:=4, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ObjectId", FkTableName:="i_Object", _
	 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ObjectId() As Integer?
		Get
			Return _ObjectId
		End Get
		Set(ByVal value As Integer?)
			_ObjectId = value
		End Set
	End Property

	Private _ItemId As Integer?
	''' <summary>
	''' Declared as a nullable foreign key to the ItemId column of i_Item, in the same form as
	''' ObjectId.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ItemId", ColumnOrdinal:=0, ColumnSize:=4, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ItemId", FkTableName:="i_Item", _
	 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ItemId() As Integer?
		Get
			Return _ItemId
		End Get
		Set(ByVal value As Integer?)
			_ItemId = value
		End Set
	End Property

	''' <summary>
	''' Stored as given; an empty string and Nothing stay distinct here.
	''' </summary>
	Private _ParamValue As String
	''' <summary>
	''' The column is declared varchar with size 20, but the setter neither trims nor checks length,
	''' so a longer string is held in full and any limit applies only where the metadata is used.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ParamValue", ColumnOrdinal:=0, ColumnSize:=20, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
	 NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property ParamValue() As String
		Get
			Return _ParamValue
		End Get
		Set(ByVal value As String)
			_ParamValue = value
		End Set
	End Property

	Private _CreatedBy As Integer?
	''' <summary>
	''' Plain nullable integer, with no foreign-key link declared for it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
	 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Integer?
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Integer?)
			_CreatedBy = value
		End Set
	End Property

	Private _CreatedOn As Date?
	''' <summary>
	''' Declares HasDefaultValue as True, but the property never applies that default; a CreatedOn
	''' left as Nothing stays Nothing in this object.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, _
	 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
	 NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Date?
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Date?)
			_CreatedOn = value
		End Set
	End Property

	Private _LastModifiedBy As Integer?
	''' <summary>
	''' Same column shape as CreatedBy: nullable int with no foreign-key link.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
	 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Integer?
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Integer?)
			_LastModifiedBy = value
		End Set
	End Property

	Private _LastModifiedOn As Date?
	''' <summary>
	''' Unlike CreatedOn, this datetime column declares no default value.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
	 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
	 DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
	 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
	 NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Date?
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Date?)
			' Not updated automatically when other properties change; callers set it themselves.
			_LastModifiedOn = value
		End Set
	End Property

#End Region

End Class
End Namespace
