' Holds one row of the p_Annex table in memory as thirteen fields. Each field sits behind an
' overridable property whose getter and setter only read or write that field. Every property
' carries an AdDbColumnInfo attribute that records the column's name, SQL type, size, nullability,
' identity, key and foreign-key details, for code that reads attributes by reflection. Values
' enter in one of two ways: the full constructor copies its thirteen arguments into the fields in
' declaration order, or the setters fill them after the parameterless constructor. No member
' validates, converts or cross-checks a value, so the attribute metadata is the only place the
' column rules are written down.
Namespace Model
Public Class p_Annex

	''' <summary>
	''' Integer and Date fields are Nullable even where the attribute says AllowDBNull False, so an
	''' object can exist with a required column such as Name, Status or SeqNo still unset. Nothing
	''' in this class stops such an object from being handed on.
	''' </summary>
	Private _AnnexId As System.Nullable(Of Integer)
	Private _SchemePurposeId As System.Nullable(Of Integer)
	Private _ColTypeId As System.Nullable(Of Integer)
	Private _Name As String
	Private _ApplicableDate As System.Nullable(Of Date)
	Private _SeqNo As System.Nullable(Of Integer)
	Private _Remarks As String
	Private _Status As System.Nullable(Of Integer)
	''' <summary>
	''' Remarks, the four audit fields and BaseAnnexId are the only columns marked AllowDBNull True,
	''' so they are the ones that may legitimately stay Nothing when the row is stored.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Integer)
	Private _CreatedOn As System.Nullable(Of Date)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of Date)
	Private _BaseAnnexId As System.Nullable(Of Integer)


	''' <summary>
	''' Leaves every field Nothing, which for the Nullable fields means HasValue is False. Callers
	''' then fill the object through the setters.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are positional, and most are Integer? or Date?. Passing seqno and status in
	''' swapped order therefore compiles and silently stores each value in the other's column. The
	''' parameter order matches the field declarations above.
	''' </summary>
	Public Sub New(ByVal annexid As System.Nullable(Of Integer), ByVal schemepurposeid As System.Nullable(Of Integer), ByVal coltypeid As System.Nullable(Of Integer), ByVal name As String, ByVal applicabledate As System.Nullable(Of Date), ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal baseannexid As System.Nullable(Of Integer))
		_AnnexId = annexid
		_SchemePurposeId = schemepurposeid
		_ColTypeId = coltypeid
		_Name = name
		_ApplicableDate = applicabledate
		_SeqNo = seqno
		_Remarks = remarks
		_Status = status
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
		_BaseAnnexId = baseannexid
	End Sub

	''' <summary>
	''' The metadata declares AnnexId as the primary key and an identity, auto-increment, read-only
	''' column, so its value comes from the table on insert. The setter still accepts any value,
	''' which lets a row read back from the table carry its key into the object.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="AnnexId", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=True, _
	IsAutoIncrement:=True, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=True, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=True, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property AnnexId() As System.Nullable(Of Integer)
		Get
			Return _AnnexId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_AnnexId = value
		End Set
	End Property

	''' <summary>
	''' The metadata makes this a required foreign key to the SchemePurposeId column of
	''' p_SchemePurpose. The class keeps only the id and never checks that the referenced row
	''' exists.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="SchemePurposeId", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=True, _
	FkColumnName:="SchemePurposeId", _
	FkTableName:="p_SchemePurpose", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property SchemePurposeId() As System.Nullable(Of Integer)
		Get
			Return _SchemePurposeId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SchemePurposeId = value
		End Set
	End Property

	''' <summary>
	''' This is a required foreign key to p_ColType.ColTypeId. Like the other keys, it holds a bare
	''' id, not a reference to a loaded object.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="ColTypeId", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=True, _
	FkColumnName:="ColTypeId", _
	FkTableName:="p_ColType", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property ColTypeId() As System.Nullable(Of Integer)
		Get
			Return _ColTypeId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_ColTypeId = value
		End Set
	End Property

	''' <summary>
	''' The column is a varchar of size 100 that may not be null. The setter accepts Nothing and
	''' strings of any length, because the limit is stated only in the attribute.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, _
	ColumnDescription:="", _
	ColumnName:="Name", _
	ColumnOrdinal:=0, _
	ColumnSize:=100, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(String), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=255, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
	CoreDbType:="varchar")> _
	Public Overridable Property Name() As String
		Get
			Return _Name
		End Get
		Set(ByVal value As String)
			_Name = value
		End Set
	End Property

	''' <summary>
	''' The column is SQL datetime, whose range is narrower than the .NET Date range and whose time
	''' part keeps fewer fractional digits. A Date outside that range, or one with finer ticks, will
	''' not survive a round trip unchanged.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
	ColumnDescription:="", _
	ColumnName:="ApplicableDate", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=23, _
	NumericScale:=3, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
	CoreDbType:="datetime")> _
	Public Overridable Property ApplicableDate() As System.Nullable(Of Date)
		Get
			Return _ApplicableDate
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_ApplicableDate = value
		End Set
	End Property

	''' <summary>
	''' SeqNo is a required int with IsUnique False, so nothing here keeps sequence numbers unique
	''' or without gaps among annexes.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="SeqNo", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property SeqNo() As System.Nullable(Of Integer)
		Get
			Return _SeqNo
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SeqNo = value
		End Set
	End Property

	''' <summary>
	''' Remarks is the only string column in this class that allows null, with room for 255
	''' characters.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, _
	ColumnDescription:="", _
	ColumnName:="Remarks", _
	ColumnOrdinal:=0, _
	ColumnSize:=255, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(String), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=255, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
	CoreDbType:="varchar")> _
	Public Overridable Property Remarks() As String
		Get
			Return _Remarks
		End Get
		Set(ByVal value As String)
			_Remarks = value
		End Set
	End Property

	''' <summary>
	''' Status is a required int with no declared default, and this class gives its values no
	''' meaning of its own.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="Status", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property Status() As System.Nullable(Of Integer)
		Get
			Return _Status
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_Status = value
		End Set
	End Property

	''' <summary>
	''' CreatedBy is a nullable int with no foreign key declared, so the metadata does not tie it to
	''' any other table.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="CreatedBy", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' CreatedOn is the only column in this class whose metadata sets HasDefaultValue True. It is
	''' also nullable, so a caller may leave it Nothing and the table-side default is what the
	''' metadata points to.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
	ColumnDescription:="", _
	ColumnName:="CreatedOn", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=True, _
	DefaultValue:=0, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=23, _
	NumericScale:=3, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
	CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of Date)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_CreatedOn = value
		End Set
	End Property

	''' <summary>
	''' LastModifiedBy mirrors CreatedBy: a nullable int with no foreign key and no default.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="LastModifiedBy", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Unlike CreatedOn, LastModifiedOn has no default declared. It stays Nothing unless a caller
	''' sets it, and no member here updates it when other properties change.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
	ColumnDescription:="", _
	ColumnName:="LastModifiedOn", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=23, _
	NumericScale:=3, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
	CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' BaseAnnexId references p_BaseAnnex. Unlike the other two foreign keys in this class, it
	''' allows null, so an annex can exist with no base annex at all.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:="", _
ColumnName:="BaseAnnexId", _
ColumnOrdinal:=0, _
ColumnSize:=4, _
IsUnique:=False, _
IsKey:=False, _
AllowDBNull:=True, _
IsIdentity:=False, _
IsAutoIncrement:=False, _
DataTypeName:=Nothing, _
DataType:=GetType(Integer), _
IsPrimaryKey:=False, _
HasDefaultValue:=False, _
DefaultValue:=Nothing, _
IsReadOnly:=False, _
IsForeignKey:=True, _
FkColumnName:="BaseAnnexId", _
FkTableName:="p_BaseAnnex", _
NumericPrecision:=10, _
NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
CoreDbType:="int")> _
	Public Overridable Property BaseAnnexId() As System.Nullable(Of Integer)
		Get
			Return _BaseAnnexId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_BaseAnnexId = value
		End Set
	End Property
End Class
End Namespace
