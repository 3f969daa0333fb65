' Holds one row of the p_SchemeOrg table as nullable fields, each exposed through an Overridable
' property that carries a column-metadata attribute describing the matching database column. Data
' enters in one of two ways: the empty constructor followed by the setters, or the full
' constructor in a single call. Data leaves through the getters, with no validation or conversion
' in between. The attributes mark SchemeOrgId as the read-only identity primary key, and SchemeId
' and OrgElementId as foreign keys into p_Scheme and g_OrgElement.
Namespace Model

	''' <summary>
	''' 	A simple model representing table "p_SchemeOrg"
	''' </summary>
	Public Class p_SchemeOrg

		#Region "Variables and Properties"

		''' <summary>
		''' Nullable so an object not yet saved can have no key; the attribute declares the column
		''' identity, auto-increment and read-only, so the database supplies this value rather than
		''' the caller.
		''' </summary>
		Dim _SchemeOrgId as Int32?
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SchemeOrgId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property SchemeOrgId() as Int32?
	Get 
		Return _SchemeOrgId
	End Get
	Set
			' Stores the value with no checks, so Nothing is accepted here even though the
			' attribute declares the column as not allowing nulls.
			_SchemeOrgId = value
	End Set
End Property

		''' <summary>
		''' Foreign key to SchemeId in p_Scheme, declared not nullable in the attribute; the
		''' nullable field type still lets it hold Nothing until it is set.
		''' </summary>
		Dim _SchemeId as Int32?
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SchemeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeId", FkTableName:="p_Scheme", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property SchemeId() as Int32?
	Get 
		Return _SchemeId
	End Get
	Set
			_SchemeId = value
	End Set
End Property

		''' <summary>
		''' Foreign key to OrgElementId in g_OrgElement; like SchemeId, the attribute declares it
		''' not nullable but nothing in this class requires a value.
		''' </summary>
		Dim _OrgElementId as Int32?
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property OrgElementId() as Int32?
	Get 
		Return _OrgElementId
	End Get
	Set
			_OrgElementId = value
	End Set
End Property

		''' <summary>
		''' Nullable datetime column; Nothing in the field corresponds to a missing value in the
		''' column, which the attribute allows.
		''' </summary>
		Dim _ApplicableDate as DateTime?
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ApplicableDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property ApplicableDate() as DateTime?
	Get 
		Return _ApplicableDate
	End Get
	Set
			_ApplicableDate = value
	End Set
End Property

		''' <summary>
		''' The attribute declares a varchar column of size 255, but the setter does not check or
		''' trim length, so longer text is kept as given.
		''' </summary>
		Dim _Remarks as String
<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Remarks() as String
	Get 
		Return _Remarks
	End Get
	Set
			' Strings are stored as passed, including Nothing and the empty string, which stay
			' distinct values in this field.
			_Remarks = value
	End Set
End Property

		''' <summary>
		''' Declared not nullable in the attribute; what each status number means is not defined in
		''' this class.
		''' </summary>
		Dim _Status as Int32?
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property Status() as Int32?
	Get 
		Return _Status
	End Get
	Set
			_Status = value
	End Set
End Property

		''' <summary>
		''' Start of four audit fields (created and last-modified user and time), all declared
		''' nullable in their attributes.
		''' </summary>
		Dim _CreatedBy as Int32?
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() as Int32?
	Get 
		Return _CreatedBy
	End Get
	Set
			_CreatedBy = value
	End Set
End Property

		''' <summary>
		''' The only attribute here that sets HasDefaultValue to True; the field still starts as
		''' Nothing, because this class never applies the declared default itself.
		''' </summary>
		Dim _CreatedOn as DateTime?
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() as DateTime?
	Get 
		Return _CreatedOn
	End Get
	Set
			_CreatedOn = value
	End Set
End Property

		''' <summary>
		''' Paired with LastModifiedOn; nothing in this class updates either field automatically
		''' when other properties change.
		''' </summary>
		Dim _LastModifiedBy as Int32?
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() as Int32?
	Get 
		Return _LastModifiedBy
	End Get
	Set
			_LastModifiedBy = value
	End Set
End Property

		Dim _LastModifiedOn as DateTime?
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() as DateTime?
	Get 
		Return _LastModifiedOn
	End Get
	Set
			_LastModifiedOn = value
	End Set
End Property


		#End Region

		#Region "Ctors"

		''' <summary>
		''' Leaves every field as Nothing, so the object can be filled later through the property
		''' setters.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Parameters follow the same order as the property declarations; for example, New(Nothing,
		''' 5, 12, Nothing, "x", 1, Nothing, Nothing, Nothing, Nothing) yields an unsaved row with
		''' SchemeId 5 and OrgElementId 12.
		''' </summary>
		Public Sub New(ByVal schemeorgid as Int32?, ByVal schemeid as Int32?, ByVal orgelementid as Int32?, ByVal applicabledate as DateTime?, ByVal remarks as String, ByVal status as Int32?, ByVal createdby as Int32?, ByVal createdon as DateTime?, ByVal lastmodifiedby as Int32?, ByVal lastmodifiedon as DateTime?)
			' Assigns the backing fields directly rather than through the Overridable properties,
			' so setter overrides in derived classes do not run during construction.
			_SchemeOrgId = schemeorgid
			_SchemeId = schemeid
			_OrgElementId = orgelementid
			_ApplicableDate = applicabledate
			_Remarks = remarks
			_Status = status
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		#End Region

	End Class

End Namespace
