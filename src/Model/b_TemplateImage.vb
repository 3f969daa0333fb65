' Holds one template image record in memory: an identity key, a name, a short type code, the image
' bytes, and four audit values for who created and last changed the record and when. Each value
' sits in a private field and is reached through an Overridable property that reads or writes that
' field with no checks or side effects. Each property carries an AdDbColumnInfoAttribute with its
' column name, database type, size, nullability and key flags, as metadata that other code can
' read by reflection. An object is filled either through the full constructor or by setting
' properties after the empty one.
Imports System.ComponentModel

Namespace Model

	Public Class b_TemplateImage
		''' <summary>
		''' Nullable, so an object can exist with no key yet, although the column's attribute below
		''' does not allow null.
		''' </summary>
		Private _TempletImageId As System.Nullable(Of Integer)
		Private _TemplateName As String
		Private _TemplateType As String
		''' <summary>
		''' Holds the array reference it is given, not a copy, so later changes to that array show
		''' through this object.
		''' </summary>
		Private _TemplateImage As Byte()
		''' <summary>
		''' The four audit fields are Nullable, matching their columns, which allow null.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Integer)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Private _LastModifiedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' Leaves every field at Nothing: the strings and array are null, and each Nullable reports
		''' HasValue False.
		''' </summary>
		Public Sub New()
			MyBase.New()
		End Sub
		''' <summary>
		''' Assigns each argument to the field of the same name in declaration order, with no
		''' validation. A null name or image is accepted here even though those columns disallow
		''' null.
		''' </summary>
		Public Sub New(ByVal templetimageid As System.Nullable(Of Integer), ByVal templatename As String, ByVal templatetype As String, ByVal templateimage() As Byte, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			MyBase.New()
			_TempletImageId = templetimageid
			_TemplateName = templatename
			_TemplateType = templatetype
			_TemplateImage = templateimage
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' Flags this column as primary key, identity, auto-increment and read-only. The property
		''' itself still has a public setter, so nothing in this class stops a caller from assigning
		''' a key.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletImageId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property TempletImageId() As System.Nullable(Of Integer)
			Get
				Return _TempletImageId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_TempletImageId = value
			End Set
		End Property

		''' <summary>
		''' The attribute declares a 50-character varchar column, but the setter stores a string of
		''' any length unchanged.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="TemplateName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
		Public Overridable Property TemplateName() As String
			Get
				Return _TemplateName
			End Get
			Set(ByVal value As String)
				_TemplateName = value
			End Set
		End Property

		''' <summary>
		''' Declared as a fixed-length char column of size 3. The setter neither pads nor trims, so
		''' a value such as "AB" is stored here exactly as two characters.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="TemplateType", ColumnOrdinal:=0, ColumnSize:=3, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")>
		Public Overridable Property TemplateType() As String
			Get
				Return _TemplateType
			End Get
			Set(ByVal value As String)
				_TemplateType = value
			End Set
		End Property

		''' <summary>
		''' ColumnSize 2147483647 equals Int32.MaxValue, so no practical length limit is declared
		''' for the image bytes. The provider type is SqlBinary, and the core type is image.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Binary, ColumnDescription:="", ColumnName:="TemplateImage", ColumnOrdinal:=0, ColumnSize:=2147483647, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Byte()), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBinary), CoreDbType:="image")>
		Public Overridable Property TemplateImage() As Byte()
			Get
				' Returns the stored array itself, so a caller that edits its elements changes
				' this object's image too.
				Return _TemplateImage
			End Get
			Set(ByVal value As Byte())
				_TemplateImage = value
			End Set
		End Property

		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' CreatedOn and LastModifiedOn map to datetime columns that allow null, so an unset value
		''' (HasValue False) is a valid state.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Nothing in this class updates LastModifiedBy or LastModifiedOn when another property
		''' changes, so both hold whatever value was last assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

	End Class
End Namespace
