' Holds one row of a table that lists user-interface components tied to menus. There are ten
' values, each in a private field behind an Overridable property that reads or writes the field
' directly, with no checks. The attribute on each property describes the matching database column
' (type, size, nullability, key and foreign-key links) for any code that reads attributes by
' reflection; nothing in the class acts on that metadata. An instance is a plain value holder with
' no shared state, and its members may be called in any order.
Imports Pelravia.Dal


Namespace Model

	''' <summary>
	''' g_GUIComponent :
	''' Generated from table: g_GUIComponent
	''' Primary Key: GUIComponentId
	''' </summary>
	Public Class g_GUIComponent


#Region "Constructors"

		''' <summary>
		''' Creates an empty instance
		''' </summary>
		Public Sub New()

		End Sub

		''' <summary>
		''' Creates a instance from supplied values
		''' </summary>
		''' <param name="guicomponentid">Value for GUIComponentId</param>
		''' <param name="menuid">Value for MenuId</param>
		''' <param name="componentname">Value for ComponentName</param>
		''' <param name="isvisible">Value for IsVisible</param>
		''' <param name="createdby">Value for CreatedBy</param>
		''' <param name="createdon">Value for CreatedOn</param>
		''' <param name="lastmodifiedby">Value for LastModifiedBy</param>
		''' <param name="lastmodifiedon">Value for LastModifiedOn</param>
		''' <param name="parentcomponentname">Value for ParentComponentName</param>
		''' <param name="param1">Value for Param1</param>
		Public Sub New(ByVal guicomponentid As System.Nullable(Of Int32), ByVal menuid As System.Nullable(Of Decimal), ByVal componentname As String, ByVal isvisible As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal parentcomponentname As String, ByVal param1 As String)
			' Calling the parameterless constructor first means that setup placed there later runs
			' for both ways of building an instance; it currently does nothing.
			Me.New()
			' Arguments are stored exactly as passed, with no validation, so Nothing gives a
			' property with no value even where the column metadata says the column cannot be
			' null. For a row not yet inserted, leaving guicomponentid as Nothing fits the
			' identity key, because the database assigns it.
			Me._GUIComponentId = guicomponentid
			' MenuId is a Decimal with no fraction in use (precision 18, scale 0 in the metadata),
			' so a menu id of 42 is held as 42D and matches the key type of the referenced menu
			' table.
			Me._MenuId = menuid
			' The 200-character column size is not enforced here; a longer name stays whole in
			' memory until something writes it to the database.
			Me._ComponentName = componentname
			' IsVisible has three states: True, False, or no value. Reading .Value while it has no
			' value throws InvalidOperationException, so callers should check HasValue or use
			' GetValueOrDefault.
			Me._IsVisible = isvisible
			' The four audit values are only copied from the arguments; no creation or
			' modification stamp is filled in automatically.
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			' ParentComponentName and Param1 are the only text values allowed to be null in the
			' database. Each has a column size of 100 that this class does not check.
			Me._ParentComponentName = parentcomponentname
			Me._Param1 = param1
		End Sub
#End Region 'Constructors

#Region "Public Properties"

		''' <summary>
		''' GUIComponentId.
		''' Primary Key
		''' This property was generated from 
		''' COLUMN: [Primary Key(identity)]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Primary Key(identity)", _
			ColumnName:="GUIComponentId", ColumnOrdinal:=0, ColumnSize:=4, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, _
			IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
			IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
			 CoreDbType:="int")> _
		Public Overridable Property GUIComponentId() As System.Nullable(Of Int32)
			Get
				' Returns the stored field as is, so an instance from the empty constructor
				' reports no value here until something assigns one.
				Return Me._GUIComponentId
			End Get
			Set
				' The metadata marks this key as read-only and identity, but the setter accepts
				' any value, so keeping the key consistent with the database is up to the caller.
				Me._GUIComponentId = Value
			End Set
		End Property
		''' <summary>
		''' The backing field is Nothing by default, which a Nullable reads as HasValue = False.
		''' </summary>
		Private _GUIComponentId As System.Nullable(Of Int32)

		''' <summary>
		''' MenuId.
		''' This property was generated from 
		''' COLUMN: [Menu Id (PK of a_Menus)]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="Menu Id (PK of a_Menus)", _
			ColumnName:="MenuId", ColumnOrdinal:=0, ColumnSize:=17, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=True, FkColumnName:="MenuId", FkTableName:="a_Menus", NumericPrecision:=18, _
			NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
			 CoreDbType:="numeric")> _
		Public Overridable Property MenuId() As System.Nullable(Of Decimal)
			Get
				' No lookup is done; the menu id is only a number and is not checked against the
				' referenced menu table.
				Return Me._MenuId
			End Get
			Set
				' Because the property is Overridable, a derived class can add checks here, for
				' example rejecting negative ids, without changing callers that use the base type.
				Me._MenuId = Value
			End Set
		End Property
		''' <summary>
		''' The field is a Nullable Decimal, so it starts with no value even though the column is
		''' not nullable.
		''' </summary>
		Private _MenuId As System.Nullable(Of Decimal)

		''' <summary>
		''' ComponentName.
		''' This property was generated from 
		''' COLUMN: [Name of component(control)]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="Name of component(control)", _
			ColumnName:="ComponentName", ColumnOrdinal:=0, ColumnSize:=200, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
			 CoreDbType:="varchar")> _
		Public Overridable Property ComponentName() As String
			Get
				' The getter may return Nothing when the name was never set, even though the
				' column is required, so callers comparing names should allow for null.
				Return Me._ComponentName
			End Get
			Set
				' The value is stored without trimming or changing case, so "btnSave" and
				' "BtnSave" stay different values here.
				Me._ComponentName = Value
			End Set
		End Property
		''' <summary>
		''' A string field, so it starts as Nothing rather than an empty string.
		''' </summary>
		Private _ComponentName As String

		''' <summary>
		''' IsVisible.
		''' This property was generated from 
		''' COLUMN: [Flag to set visibility of component]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="Flag to set visibility of component", _
			ColumnName:="IsVisible", ColumnOrdinal:=0, ColumnSize:=1, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
			 CoreDbType:="bit")> _
		Public Overridable Property IsVisible() As System.Nullable(Of Boolean)
			Get
				' The getter returns the Nullable itself, so the unset state reaches callers
				' unchanged.
				Return Me._IsVisible
			End Get
			Set
				' Assigning Nothing clears the flag back to no value; it does not set it to False.
				Me._IsVisible = Value
			End Set
		End Property
		''' <summary>
		''' Starts with no value, which is neither visible nor hidden until assigned.
		''' </summary>
		Private _IsVisible As System.Nullable(Of Boolean)

		''' <summary>
		''' CreatedBy.
		''' May be NULL in the database
		''' This property was generated from 
		''' COLUMN: [Created by user(id)]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Created by user(id)", _
			ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
			 CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				' The value is a user id stored as Int32; the class does not resolve it to a user.
				Return Me._CreatedBy
			End Get
			Set
				' Any Int32, including zero or a negative number, is accepted.
				Me._CreatedBy = Value
			End Set
		End Property
		''' <summary>
		''' The database allows null here, so no value is a valid stored state.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Int32)

		''' <summary>
		''' CreatedOn.
		''' May be NULL in the database
		''' This property was generated from 
		''' COLUMN: [Created on date]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Created on date", _
			ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
			NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
			 CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				' The DateTime is returned with whatever Kind it was set with; no time-zone
				' conversion is done.
				Return Me._CreatedOn
			End Get
			Set
				' The column type is SQL datetime (precision 23, scale 3), so finer parts of a
				' second set here may be rounded when the value is saved.
				Me._CreatedOn = Value
			End Set
		End Property
		''' <summary>
		''' Starts with no value until assigned.
		''' </summary>
		Private _CreatedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' LastModifiedBy.
		''' May be NULL in the database
		''' This property was generated from 
		''' COLUMN: [Modified by user (id)]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Modified by user (id)", _
			ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
			 CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				' Like CreatedBy, the value is a bare user id with no lookup.
				Return Me._LastModifiedBy
			End Get
			Set
				' Nothing links this setter to LastModifiedOn; each must be assigned separately.
				Me._LastModifiedBy = Value
			End Set
		End Property
		''' <summary>
		''' The database allows null here.
		''' </summary>
		Private _LastModifiedBy As System.Nullable(Of Int32)

		''' <summary>
		''' LastModifiedOn.
		''' May be NULL in the database
		''' This property was generated from 
		''' COLUMN: [Modified on Date]
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Modified on Date", _
			ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
			NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
			 CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				' Returned as stored; no comparison with CreatedOn keeps the two dates in order.
				Return Me._LastModifiedOn
			End Get
			Set
				' The same datetime rounding applies as for CreatedOn when the value is saved.
				Me._LastModifiedOn = Value
			End Set
		End Property
		''' <summary>
		''' Starts with no value until assigned.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' ParentComponentName.
		''' May be NULL in the database
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", _
			ColumnName:="ParentComponentName", ColumnOrdinal:=0, ColumnSize:=100, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
			 CoreDbType:="varchar")> _
		Public Overridable Property ParentComponentName() As String
			Get
				' The column description is empty, so the name of the property is the only label
				' this column carries.
				Return Me._ParentComponentName
			End Get
			Set
				' The value is not checked against any ComponentName, so a parent name may refer
				' to no existing row.
				Me._ParentComponentName = Value
			End Set
		End Property
		''' <summary>
		''' A string field that starts as Nothing.
		''' </summary>
		Private _ParentComponentName As String

		''' <summary>
		''' Param1.
		''' May be NULL in the database
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", _
			ColumnName:="Param1", ColumnOrdinal:=0, ColumnSize:=100, _
			IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
			IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), _
			IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
			NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
			 CoreDbType:="varchar")> _
		Public Overridable Property Param1() As String
			Get
				' The column description is empty, so this class gives no meaning to the value
				' beyond storing it.
				Return Me._Param1
			End Get
			Set
				' Any string up to any length is accepted here; the 100-character limit applies
				' only when the database receives the value.
				Me._Param1 = Value
			End Set
		End Property
		''' <summary>
		''' A string field that starts as Nothing, which is a valid stored state because the column
		''' allows null.
		''' </summary>
		Private _Param1 As String
#End Region 'Public Properties

	End Class
	' g_GUIComponent

End Namespace
