' Holds one row of the p_AnnexColFormula table as fifteen fields behind overridable pass-through
' properties. Each property is tagged with AdDbColumnInfo metadata giving the column name, SQL
' type, size, nullability and key details. Through AnnexId, which the metadata ties to p_Annex,
' each row belongs to one annex. A row also names a main pair and a child pair of scheme
' contributor and column heading ids, an optional money-typed constant, an optional operator id
' and a required SeqNo. The class only carries these values; no member evaluates, combines, orders
' or validates them. It is filled either through the positional fifteen-argument constructor or
' through the setters after the empty constructor.
Namespace Model
Public Class p_AnnexColFormula

	''' <summary>
	''' Only the identity key, AnnexId, SeqNo and Status are marked AllowDBNull False. Every
	''' Integer, Decimal and Date field is still Nullable, so an incomplete row can be built in
	''' memory without error.
	''' </summary>
	Private _AnnexColFormulaId As System.Nullable(Of Integer)
	Private _AnnexId As System.Nullable(Of Integer)
	Private _SchemeContributorId As System.Nullable(Of Integer)
	Private _ColHeadingId As System.Nullable(Of Integer)
	''' <summary>
	''' Both child fields point at the same tables and columns as SchemeContributorId and
	''' ColHeadingId. Each row can therefore name two independent contributor and heading pairs, and
	''' each id in either pair may be Nothing.
	''' </summary>
	Private _ChildSchemeContributorId As System.Nullable(Of Integer)
	Private _ChildColHeadingId As System.Nullable(Of Integer)
	''' <summary>
	''' A SQL money column keeps only four decimal places. A Decimal such as 2.123456 therefore
	''' cannot come back unchanged after it is written and read again.
	''' </summary>
	Private _ConstantValue As System.Nullable(Of Decimal)
	Private _OperatorId As System.Nullable(Of Integer)
	Private _SeqNo As System.Nullable(Of Integer)
	Private _Remarks As String
	Private _Status As System.Nullable(Of Integer)
	Private _CreatedBy As System.Nullable(Of Integer)
	Private _CreatedOn As System.Nullable(Of Date)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of Date)


	''' <summary>
	''' Leaves all fifteen fields Nothing, including AnnexId, so an object built this way belongs to
	''' no annex until AnnexId is set.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' The first six arguments are all Integer?, and so are operatorid and seqno. Passing
	''' colheadingid and childcolheadingid in swapped order compiles and quietly exchanges the main
	''' and child headings. The argument order follows the field declarations.
	''' </summary>
	Public Sub New(ByVal annexcolformulaid As System.Nullable(Of Integer), ByVal annexid As System.Nullable(Of Integer), ByVal schemecontributorid As System.Nullable(Of Integer), ByVal colheadingid As System.Nullable(Of Integer), ByVal childschemecontributorid As System.Nullable(Of Integer), ByVal childcolheadingid As System.Nullable(Of Integer), ByVal constantvalue As System.Nullable(Of Decimal), ByVal operatorid As System.Nullable(Of Integer), ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
		_AnnexColFormulaId = annexcolformulaid
		_AnnexId = annexid
		_SchemeContributorId = schemecontributorid
		_ColHeadingId = colheadingid
		_ChildSchemeContributorId = childschemecontributorid
		_ChildColHeadingId = childcolheadingid
		_ConstantValue = constantvalue
		_OperatorId = operatorid
		_SeqNo = seqno
		_Remarks = remarks
		_Status = status
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

	''' <summary>
	''' The metadata declares AnnexColFormulaId as the identity primary key and read-only, so the
	''' table assigns it on insert. The setter exists so a row read back can carry its key.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="AnnexColFormulaId", _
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
	Public Overridable Property AnnexColFormulaId() As System.Nullable(Of Integer)
		Get
			Return _AnnexColFormulaId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_AnnexColFormulaId = value
		End Set
	End Property

	''' <summary>
	''' The value must match the AnnexId of a p_Annex row, which is that table's identity key. It is
	''' the one foreign key in this class that the metadata marks as required.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="AnnexId", _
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
	FkColumnName:="AnnexId", _
	FkTableName:="p_Annex", _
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
	''' This is an optional foreign key to p_SchemeContributor. Here ColumnName and FkColumnName
	''' both read SchemeContributorId.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="SchemeContributorId", _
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
	FkColumnName:="SchemeContributorId", _
	FkTableName:="p_SchemeContributor", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property SchemeContributorId() As System.Nullable(Of Integer)
		Get
			Return _SchemeContributorId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SchemeContributorId = value
		End Set
	End Property

	''' <summary>
	''' This is an optional foreign key to p_ColHeading.ColHeadingId, paired with
	''' SchemeContributorId as the main contributor and heading of the row.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="ColHeadingId", _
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
	FkColumnName:="ColHeadingId", _
	FkTableName:="p_ColHeading", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property ColHeadingId() As System.Nullable(Of Integer)
		Get
			Return _ColHeadingId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_ColHeadingId = value
		End Set
	End Property

	''' <summary>
	''' FkColumnName differs from ColumnName here: it names SchemeContributorId, the column in
	''' p_SchemeContributor, not this property's own column. Code that reads the attribute must not
	''' treat FkColumnName as the local column name.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="ChildSchemeContributorId", _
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
	FkColumnName:="SchemeContributorId", _
	FkTableName:="p_SchemeContributor", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property ChildSchemeContributorId() As System.Nullable(Of Integer)
		Get
			Return _ChildSchemeContributorId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_ChildSchemeContributorId = value
		End Set
	End Property

	''' <summary>
	''' As with ChildSchemeContributorId, FkColumnName gives the referenced ColHeadingId column in
	''' p_ColHeading, not ChildColHeadingId. This lets the two pairs share target tables while
	''' keeping separate local columns.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="ChildColHeadingId", _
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
	FkColumnName:="ColHeadingId", _
	FkTableName:="p_ColHeading", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property ChildColHeadingId() As System.Nullable(Of Integer)
		Get
			Return _ChildColHeadingId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_ChildColHeadingId = value
		End Set
	End Property

	''' <summary>
	''' The constant is nullable, so a row can omit it entirely. Nothing and 0D are different
	''' states, told apart only by HasValue. The metadata gives an 8-byte money column with
	''' precision 19.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, _
	ColumnDescription:="", _
	ColumnName:="ConstantValue", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDBNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Decimal), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=19, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
	CoreDbType:="money")> _
	Public Overridable Property ConstantValue() As System.Nullable(Of Decimal)
		Get
			Return _ConstantValue
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ConstantValue = value
		End Set
	End Property

	''' <summary>
	''' This is an optional foreign key to p_Operator.OperatorId. The class stores only the id and
	''' applies no operator itself.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
	ColumnDescription:="", _
	ColumnName:="OperatorId", _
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
	FkColumnName:="OperatorId", _
	FkTableName:="p_Operator", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property OperatorId() As System.Nullable(Of Integer)
		Get
			Return _OperatorId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_OperatorId = value
		End Set
	End Property

	''' <summary>
	''' SeqNo is required, but IsUnique is False, so two formula rows of the same annex may carry
	''' the same number unless other code prevents it.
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
	''' Remarks is an optional varchar of up to 255 characters, and the setter does not enforce that
	''' length.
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
	''' Status is a required int with no default declared, and this class attaches no meaning to its
	''' values.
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
	''' CreatedBy is a nullable int with no foreign key declared in its metadata.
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
	''' Unlike CreatedOn in p_Annex, this column declares no default. An insert that leaves it
	''' Nothing gets no table default according to the metadata.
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
	Public Overridable Property CreatedOn() As System.Nullable(Of Date)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_CreatedOn = value
		End Set
	End Property

	''' <summary>
	''' LastModifiedBy is optional and, like CreatedBy, has no declared link to another table.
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
	''' LastModifiedOn is optional, and no member here sets it when other properties change, so
	''' keeping it current is up to the caller.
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


End Class
End Namespace
