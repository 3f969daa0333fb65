' Maps one database row describing a module to a plain object, with each public property backed by
' a private field and tagged with column metadata (name, type, size, nullability, key and identity
' flags) that the imported data access component can read. Callers either build an empty instance
' and fill properties one by one, or pass all eight values to the full constructor. No property
' validates, converts or reacts to what is stored; each getter returns its field unchanged.
Imports AdDataAccessComponent
Namespace Model
	''' <summary>
	''' There are no comments for a_Module in the schema.
	''' </summary>
	Public Class a_Module
		''' <summary>
		''' There are no comments for ModuleId in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ModuleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
			Public Overridable Property ModuleId As System.Int32?
				  Get
					  ' Returns Nothing until a value is assigned, as on any instance made with
					  ' the parameterless constructor.
					  Return _ModuleId
				  End Get
				  Set(value As System.Int32?)
					  _ModuleId = Value
				  End Set
			End Property
			''' <summary>
			''' Nullable, so an instance can exist with no key; the attribute above marks this
			''' column as the primary key and as identity, auto-increment and read-only.
			''' </summary>
			Private _ModuleId As System.Int32?
		''' <summary>
		''' There are no comments for ModuleCode in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ModuleCode", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
			Public Overridable Property ModuleCode As String
				  Get
					  Return _ModuleCode
				  End Get
				  Set(value As String)
					  ' Stores any string as given, including Nothing or text longer than the
					  ' 10-character column size declared in the attribute.
					  _ModuleCode = Value
				  End Set
			End Property
			''' <summary>
			''' The attribute declares this varchar column as not allowing database nulls, yet the
			''' field starts as Nothing until set.
			''' </summary>
			Private _ModuleCode As String
		''' <summary>
		''' There are no comments for ModuleName in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ModuleName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
			Public Overridable Property ModuleName As String
				  Get
					  Return _ModuleName
				  End Get
				  Set(value As String)
					  ' As with the module code, nothing here checks the 100-character size or the
					  ' non-null flag from the metadata.
					  _ModuleName = Value
				  End Set
			End Property
			Private _ModuleName As String
		''' <summary>
		''' There are no comments for IsActive in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
			Public Overridable Property IsActive As System.Boolean?
				  Get
					  Return _IsActive
				  End Get
				  Set(value As System.Boolean?)
					  ' Takes True, False or Nothing, so the field has three states even though
					  ' the attribute declares the bit column as non-null.
					  _IsActive = Value
				  End Set
			End Property
			''' <summary>
			''' Nothing here means no value has been assigned; it is not read as either True or
			''' False.
			''' </summary>
			Private _IsActive As System.Boolean?
		''' <summary>
		''' There are no comments for CreatedBy in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
			Public Overridable Property CreatedBy As System.Int32?
				  Get
					  Return _CreatedBy
				  End Get
				  Set(value As System.Int32?)
					  _CreatedBy = Value
				  End Set
			End Property
			''' <summary>
			''' Unlike the key, code and name columns, this column and the three audit columns after
			''' it are declared with AllowDbNull set to True, so Nothing matches what the column
			''' allows.
			''' </summary>
			Private _CreatedBy As System.Int32?
		''' <summary>
		''' There are no comments for CreatedOn in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
			Public Overridable Property CreatedOn As System.DateTime?
				  Get
					  Return _CreatedOn
				  End Get
				  Set(value As System.DateTime?)
					  _CreatedOn = Value
				  End Set
			End Property
			''' <summary>
			''' The metadata gives precision 23 and scale 3 for this datetime column; the field
			''' itself holds a full System.DateTime with no rounding applied.
			''' </summary>
			Private _CreatedOn As System.DateTime?
		''' <summary>
		''' There are no comments for LastModifyBy in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
			Public Overridable Property LastModifyBy As System.Int32?
				  Get
					  Return _LastModifyBy
				  End Get
				  Set(value As System.Int32?)
					  _LastModifyBy = Value
				  End Set
			End Property
			''' <summary>
			''' Holds an Int32 like CreatedBy; nothing in this class fills or updates it when other
			''' properties change.
			''' </summary>
			Private _LastModifyBy As System.Int32?
		''' <summary>
		''' There are no comments for LastModifiedOn in the schema.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
			Public Overridable Property LastModifiedOn As System.DateTime?
				  Get
					  Return _LastModifiedOn
				  End Get
				  Set(value As System.DateTime?)
					  ' No timestamp is set automatically; the value is only what the caller
					  ' assigns.
					  _LastModifiedOn = Value
				  End Set
			End Property
			''' <summary>
			''' Last of the eight backing fields, each one matching one property and one constructor
			''' parameter in the same order.
			''' </summary>
			Private _LastModifiedOn As System.DateTime?
		''' <summary>
		''' Leaves every field as Nothing, so all eight properties read Nothing until assigned.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Parameter names differ from the property names only by letter case, and Visual Basic
		''' ignores case, so inside this constructor each name refers to the parameter and not the
		''' property.
		''' </summary>
		Public Sub New(
    	ByVal moduleid As System.Int32?,
    	ByVal modulecode As String,
    	ByVal modulename As String,
    	ByVal isactive As System.Boolean?,
    	ByVal createdby As System.Int32?,
    	ByVal createdon As System.DateTime?,
    	ByVal lastmodifyby As System.Int32?,
    	ByVal lastmodifiedon As System.DateTime?
    )
    	' Writes to the backing fields directly instead of through the properties, so an override
    	' of an Overridable setter in a derived class does not run for these initial values.
    	_ModuleId = moduleid
    	_ModuleCode = modulecode
    	_ModuleName = modulename
    	_IsActive = isactive
    	_CreatedBy = createdby
    	_CreatedOn = createdon
    	_LastModifyBy = lastmodifyby
    	' Every value, including Nothing, is copied as passed, so a caller that omits audit data
    	' gets nulls in those four fields.
    	_LastModifiedOn = lastmodifiedon
    End Sub

	End Class
End Namespace
