' Holds one row of a table that links a participant level to a designation, together with who
' created and last changed the row and when. Each column is a public Overridable property backed
' by a private Nullable field, so any value can be absent and a subclass can override access. The
' AdDbColumnInfo attribute on each property records the column name, database type, key,
' foreign-key target and nullability that data-access code can read by reflection. The class holds
' values only: it runs no validation, defaults or timestamps itself.
Imports AdDataAccessComponent
Namespace Model

Public Class t_ParticipantDesignation
	''' <summary>
	''' Leaves all seven backing fields as Nothing, so callers can create an empty row and fill
	''' properties one by one.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Writes each argument straight into its backing field rather than through the property
	''' setters, so a subclass that overrides a setter is not called when an object is built this
	''' way.
	''' </summary>
	Public Sub New(ByVal t_participantdesignationid? As Integer, ByVal participantlevelid? As Integer, ByVal designationid? As Integer, ByVal createdby? As Integer, ByVal createdon? As DateTime, ByVal lastmodifiedby? As Integer, ByVal lastmodifiedon? As DateTime)
		' The attribute marks this column as the primary key, identity, auto-increment and
		' read-only, yet the constructor and setter still accept any value, including Nothing.
		_t_ParticipantDesignationId = t_participantdesignationid
		_ParticipantLevelId = participantlevelid
		_DesignationId = designationid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

	''' <summary>
	''' There are no comments for t_ParticipantDesignationId in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="t_ParticipantDesignationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property t_ParticipantDesignationId() As System.Nullable(Of System.Int32)
		Get
			Return _t_ParticipantDesignationId
		End Get
		Set(value As System.Nullable(Of System.Int32))
			_t_ParticipantDesignationId = value
		End Set
	End Property
	''' <summary>
	''' Nothing here means no key is held in the object, which is the state a row has when built
	''' with the parameterless constructor.
	''' </summary>
	Private _t_ParticipantDesignationId As System.Nullable(Of System.Int32)

	''' <summary>
	''' There are no comments for ParticipantLevelId in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ParticipantLevelId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ParticipantLevelId", FkTableName:="t_ParticipantLevel", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ParticipantLevelId() As System.Nullable(Of System.Int32)
		Get
			Return _ParticipantLevelId
		End Get
		Set(value As System.Nullable(Of System.Int32))
			_ParticipantLevelId = value
		End Set
	End Property
	''' <summary>
	''' The attribute declares this column non-nullable and a foreign key to ParticipantLevelId in
	''' t_ParticipantLevel, but nothing in this class stops it from holding Nothing or an id with no
	''' matching row.
	''' </summary>
	Private _ParticipantLevelId As System.Nullable(Of System.Int32)

	''' <summary>
	''' There are no comments for DesignationId in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DesignationId", FkTableName:="g_Designation", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property DesignationId() As System.Nullable(Of System.Int32)
		Get
			Return _DesignationId
		End Get
		Set(value As System.Nullable(Of System.Int32))
			_DesignationId = value
		End Set
	End Property
	''' <summary>
	''' As with the level id, the attribute records a non-nullable foreign key, here to
	''' DesignationId in g_Designation, and the class leaves enforcing that to whatever reads the
	''' attribute.
	''' </summary>
	Private _DesignationId As System.Nullable(Of System.Int32)

	''' <summary>
	''' There are no comments for CreatedBy in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32)
		Get
			Return _CreatedBy
		End Get
		Set(value As System.Nullable(Of System.Int32))
			_CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' This audit column is nullable both in the attribute and in the field type, so Nothing here
	''' agrees with the column rule.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of System.Int32)

	''' <summary>
	''' There are no comments for CreatedOn in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(value As System.Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property
	''' <summary>
	''' The attribute records that the column has a default value, but the class never applies it,
	''' so a new object keeps Nothing until a caller or the constructor sets this field.
	''' </summary>
	Private _CreatedOn As System.Nullable(Of DateTime)

	''' <summary>
	''' There are no comments for LastModifiedBy in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32)
		Get
			Return _LastModifiedBy
		End Get
		Set(value As System.Nullable(Of System.Int32))
			_LastModifiedBy = value
		End Set
	End Property
	''' <summary>
	''' Setting any other property does not change this field, so callers must set it themselves
	''' when they change a row.
	''' </summary>
	Private _LastModifiedBy As System.Nullable(Of System.Int32)

	''' <summary>
	''' There are no comments for LastModifiedOn in the schema.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(value As System.Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property
	''' <summary>
	''' No default is recorded for this column and nothing in this class sets a timestamp, so it
	''' stays Nothing unless a caller supplies one.
	''' </summary>
	Private _LastModifiedOn As System.Nullable(Of DateTime)
End Class
End Namespace
