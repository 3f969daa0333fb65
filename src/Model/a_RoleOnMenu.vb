' Holds one row of a role-to-menu link table, where each row pairs a role id with a menu id and
' carries audit columns and a replication GUID. Private fields store the values, and the public
' overridable properties read and write them directly. Each property also carries an
' AdDbColumnInfoAttribute that describes its column: name, database type, size, nullability, key
' and foreign-key target. The class itself contains no validation or persistence logic.
Namespace Model
	Public Class a_RoleOnMenu
		Inherits AdEntity
		''' <summary>
		''' Leaves every field as Nothing, so a new instance reports no value for any column until
		''' the properties are set.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Copies each argument straight into the field of the same name, with no checks. Nothing
		''' is therefore accepted even for RoleId, MenuId and msrepl_tran_version, whose attributes
		''' mark the columns as not allowing nulls.
		''' </summary>
		Public Sub New(ByVal rolemenuid As System.Nullable(Of Decimal), ByVal roleid As System.Nullable(Of Decimal), ByVal menuid As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal msrepl_tran_version As System.Nullable(Of Guid))

			_RoleMenuId = rolemenuid

			_RoleId = roleid

			_MenuId = menuid

			_CreatedBy = createdby

			_CreatedOn = createdon

			_LastModifyBy = lastmodifyby

			_LastModifiedOn = lastmodifiedon

			_msrepl_tran_version = msrepl_tran_version

		End Sub

#Region " FIELDS "

		''' <summary>
		''' Nullable so that a new link can exist before it has a key value, since the column is
		''' described as an identity.
		''' </summary>
		Private _RoleMenuId As System.Nullable(Of Decimal)

		Private _RoleId As System.Nullable(Of Decimal)

		Private _MenuId As System.Nullable(Of Decimal)

		Private _CreatedBy As System.Nullable(Of Integer)

		Private _CreatedOn As System.Nullable(Of DateTime)

		Private _LastModifyBy As System.Nullable(Of Integer)

		Private _LastModifiedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' Uses Guid rather than a numeric type, matching the uniqueidentifier column described on
		''' its property.
		''' </summary>
		Private _msrepl_tran_version As System.Nullable(Of Guid)

#End Region
#Region " PROPERTIES "

		''' <summary>
		''' The attribute flags this column as primary key, identity, auto-increment and read-only.
		''' The setter still assigns any value, so those flags only describe the column and are not
		''' enforced here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="RoleMenuId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property RoleMenuId() As System.Nullable(Of Decimal)
			Get
				Return _RoleMenuId
			End Get
			Set
				_RoleMenuId = Value
			End Set
		End Property

		''' <summary>
		''' Foreign key to RoleId in a_Role. The column disallows nulls, yet the property type is
		''' nullable, so callers must make sure a value is present before the row is used as a
		''' complete link.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="RoleId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="RoleId", FkTableName:="a_Role", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property RoleId() As System.Nullable(Of Decimal)
			Get
				Return _RoleId
			End Get
			Set
				_RoleId = Value
			End Set
		End Property

		''' <summary>
		''' Foreign key to MenuId in a_Menus, with the same non-null rule as RoleId. Together the
		''' two ids identify which menu a role is linked to.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MenuId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="MenuId", FkTableName:="a_Menus", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property MenuId() As System.Nullable(Of Decimal)
			Get
				Return _MenuId
			End Get
			Set
				_MenuId = Value
			End Set
		End Property

		''' <summary>
		''' Audit column holding an integer user id. It allows nulls, so Nothing is a valid stored
		''' state.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property

		''' <summary>
		''' Creation timestamp, described as a SQL datetime with precision 23 and scale 3. The
		''' column allows nulls.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property

		''' <summary>
		''' Pairs with LastModifiedOn to record who last changed the row. Both columns allow nulls
		''' and are independent of CreatedBy and CreatedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
			Get
				Return _LastModifyBy
			End Get
			Set
				_LastModifyBy = Value
			End Set
		End Property

		''' <summary>
		''' Last-change timestamp, with the same datetime description as CreatedOn. Nothing in this
		''' class updates it when another property changes.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property

		''' <summary>
		''' Replication GUID column that is not nullable but is marked as having a default value, so
		''' an instance may carry Nothing here while the column is still filled. As with the other
		''' properties, the setter does no checking.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Guid, ColumnDescription:=Nothing, ColumnName:="msrepl_tran_version", ColumnOrdinal:=0, ColumnSize:=16, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Guid), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid), CoreDbType:="uniqueidentifier")> _
    Public Overridable Property msrepl_tran_version() As System.Nullable(Of Guid)
			Get
				Return _msrepl_tran_version
			End Get
			Set
				_msrepl_tran_version = Value
			End Set
		End Property

#End Region
	End Class
End Namespace
