' Holds one activity history record as a plain data object: each value lives in a private field
' behind an Overridable property, with no validation or logic of its own. Each property carries an
' AdDbColumnInfo attribute that records the column name, database type, size, nullability and key
' flags. Objects are built either empty and filled property by property, or all at once through
' the ten-argument constructor.
Imports System
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Namespace Model
	Public Class g_activityHistory

#Region "Constructors"

        ''' <summary>
        ''' Leaves all ten fields at Nothing, so every property reads as Nothing until it is set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Writes each argument straight into its backing field rather than through the properties,
        ''' so a subclass that overrides a setter will not see these values pass through it. tag2
        ''' comes last, not beside tag1, and both are String, so swapping those two arguments still
        ''' compiles.
        ''' </summary>
        Public Sub New(ByVal activityhistoryid As Nullable(Of Integer), ByVal activityname As String, ByVal activityby As Nullable(Of Integer), ByVal tag1 As String, ByVal orgelementid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal tag2 As String)
	        _activityHistoryId = activityhistoryid
	        _activityName = activityname
	        _activityBy = activityby
	        _tag1 = tag1
	        _orgElementId = orgelementid
	        _CreatedBy = createdby
	        _CreatedOn = createdon
	        _LastModifiedBy = lastmodifiedby
	        _LastModifiedOn = lastmodifiedon
	        _tag2 = tag2
		End Sub

#End Region


#Region "Public Properties"

		''' <summary>
		''' Nullable even though the column disallows nulls, so an object that has not yet been
		''' saved can carry Nothing here.
		''' </summary>
		Private _activityHistoryId As Nullable(Of Integer)
		''' <summary>
		''' Marked as the primary key and as an identity, auto-increment, read-only column, so the
		''' database generates the stored value rather than this property.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="activityHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property activityHistoryId As Nullable(Of Integer)
			Get
				Return _activityHistoryId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_activityHistoryId = value
			End Set
		End Property

		''' <summary>
		''' The column is described as a 100-character varchar, but the setter accepts a string of
		''' any length, so longer text is not rejected here.
		''' </summary>
		Private _activityName As String
		<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="activityName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property activityName As String
			Get
				Return _activityName
			End Get
			Set(ByVal value As String)
				_activityName = value
			End Set
		End Property

		''' <summary>
		''' A nullable integer with no foreign-key flag, so nothing in the column metadata ties this
		''' value to another table.
		''' </summary>
		Private _activityBy As Nullable(Of Integer)
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="activityBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property activityBy As Nullable(Of Integer)
			Get
				Return _activityBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_activityBy = value
			End Set
		End Property

		''' <summary>
		''' Free text described as varchar of size 100; as with activityName, the setter does not
		''' enforce that limit.
		''' </summary>
		Private _tag1 As String
		<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="tag1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property tag1 As String
			Get
				Return _tag1
			End Get
			Set(ByVal value As String)
				_tag1 = value
			End Set
		End Property

		''' <summary>
		''' The only property flagged as a foreign key, pointing at the OrgElementId column of
		''' g_OrgElement. The class stores just the id, with no object for the related row.
		''' </summary>
		Private _orgElementId As Nullable(Of Integer)
		''' <summary>
		''' AllowDbNull is True, so a record with no organisational element is allowed by this
		''' metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="orgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property orgElementId As Nullable(Of Integer)
			Get
				Return _orgElementId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_orgElementId = value
			End Set
		End Property

		''' <summary>
		''' Creation audit fields; nothing in this class fills them in, so whoever builds the object
		''' must set them.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		Private _CreatedOn As Nullable(Of DateTime)
		''' <summary>
		''' Described as a SQL datetime with scale 3, which stores time to roughly 1/300 of a
		''' second, so a DateTime read back can differ slightly from the one written.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' Modification audit fields; no setter here touches them when another property changes, so
		''' they stay as last assigned.
		''' </summary>
		Private _LastModifiedBy As Nullable(Of Integer)
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		Private _LastModifiedOn As Nullable(Of DateTime)
		''' <summary>
		''' Carries the same datetime description as CreatedOn, so the same rounding applies to
		''' stored values.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

		''' <summary>
		''' Second free-text tag with the same 100-character varchar description as tag1 and the
		''' same unchecked setter.
		''' </summary>
		Private _tag2 As String
		<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="tag2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property tag2 As String
			Get
				Return _tag2
			End Get
			Set(ByVal value As String)
				_tag2 = value
			End Set
		End Property

#End Region

	End Class
End Namespace
