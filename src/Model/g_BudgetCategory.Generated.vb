' Holds one row of the g_BudgetCategory table as eight nullable fields, each exposed through an
' Overridable property. The AdDbColumnInfoAttribute on each property records the column's name,
' database type, size, nullability and key or foreign-key links. Values come in either all at once
' through the eight-argument constructor or one at a time through the setters. The setters only
' assign, so none of the attribute metadata, such as AllowDbNull or IsReadOnly, is checked when a
' value is set. The whole class is compiled only when the GENMODE symbol is not defined.
#If Not GENMODE then 
Namespace Model
#Region " g_BudgetCategory "
	''' <summary>
	''' This object represents the properties and methods of a 'g_BudgetCategory' table.
	''' </summary>
	Public Class g_BudgetCategory		
		#Region " Constructors & Destructors "
		''' <summary>
		''' Leaves every field as Nothing, so the object starts with no values and the caller fills
		''' them through the setters.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Takes the arguments in the same order as the fields are declared, and any of them may be
		''' Nothing. Because it writes the backing fields directly, a subclass that overrides a
		''' property setter is not called here.
		''' </summary>
		Public Sub New(ByVal budgetcategoryid As Int32?, ByVal inventorycategoryid As Int32?, ByVal orgelementid As Int32?, ByVal orgelementdepartmentid As Int32?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
			_BudgetCategoryId = budgetcategoryid
			_InventoryCategoryId = inventorycategoryid
			_OrgElementId = orgelementid
			_OrgElementDepartmentId = orgelementdepartmentid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
		
		#End Region	' Constructors & Destructors 
		
		#Region " Public Properties "
		
		''' <summary>
		''' Int32? lets a new, unsaved row carry Nothing until the database supplies the identity
		''' value.
		''' </summary>
		Private _BudgetCategoryId As Int32?
		''' <summary>
		''' Marked as the primary key, an identity and read-only, so the database generates this
		''' value. The setter still accepts any value, because the metadata is not enforced in this
		''' class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BudgetCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=getType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property BudgetCategoryId As Int32?
			Get
				Return _BudgetCategoryId
			End Get
			Set(ByVal value As Int32?)
				 _BudgetCategoryId = value
			End Set
		End Property
		
		''' <summary>
		''' The attribute below gives AllowDbNull False, but the field's type still allows Nothing.
		''' A caller must therefore set a value before the row is stored as a non-null column.
		''' </summary>
		Private _InventoryCategoryId As Int32?
		''' <summary>
		''' Foreign key to InventoryCategoryId in g_InventoryCategory, so a stored value must match
		''' an existing row there.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InventoryCategoryId", FkTableName:="g_InventoryCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property InventoryCategoryId As Int32?
			Get
				Return _InventoryCategoryId
			End Get
			Set(ByVal value As Int32?)
				 _InventoryCategoryId = value
			End Set
		End Property
		
		Private _OrgElementId As Int32?
		''' <summary>
		''' Foreign key to g_OrgElement that allows a database null, so Nothing here means the
		''' category is not tied to an org element.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OrgElementId As Int32?
			Get
				Return _OrgElementId
			End Get
			Set(ByVal value As Int32?)
				 _OrgElementId = value
			End Set
		End Property
		
		Private _OrgElementDepartmentId As Int32?
		''' <summary>
		''' Has the same int shape as OrgElementId, but its metadata declares no foreign key, so
		''' nothing in this class links it to another table.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OrgElementDepartmentId As Int32?
			Get
				Return _OrgElementDepartmentId
			End Get
			Set(ByVal value As Int32?)
				 _OrgElementDepartmentId = value
			End Set
		End Property
		
		''' <summary>
		''' The CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn fields are all nullable.
		''' None of them is filled automatically by this class.
		''' </summary>
		Private _CreatedBy As Int32?
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy As Int32?
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Int32?)
				 _CreatedBy = value
			End Set
		End Property
		
		Private _CreatedOn As DateTime?
		''' <summary>
		''' This is the only column here marked HasDefaultValue True. The default lives in the
		''' column metadata and is not applied by the property, so a new object reports Nothing
		''' until a value is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn As DateTime?
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As DateTime?)
				 _CreatedOn = value
			End Set
		End Property
		
		Private _LastModifiedBy As Int32?
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy As Int32?
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Int32?)
				 _LastModifiedBy = value
			End Set
		End Property
		
		''' <summary>
		''' Unlike CreatedOn, this column has no default in its metadata. It stays Nothing unless
		''' the constructor or the setter assigns it.
		''' </summary>
		Private _LastModifiedOn As DateTime?
		''' <summary>
		''' Uses the same datetime shape as CreatedOn, with a size of 8, a precision of 23 and a
		''' scale of 3.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=getType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=getType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn As DateTime?
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As DateTime?)
				 _LastModifiedOn = value
			End Set
		End Property
		
		#End Region	' Public Properties 
		
	End Class	' g_BudgetCategory
	#End Region

End Namespace
#End If
