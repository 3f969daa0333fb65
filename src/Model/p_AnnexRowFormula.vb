' Holds one record as fourteen nullable fields, each exposed through a property that reads and
' writes its own backing field with no checks or conversions. Each property carries an
' AdDbColumnInfo attribute that declares the matching column name, database type, nullability, key
' flags and, for references, the target table and column. The class has no logic that ties the
' fields together, so any rules linking them must be kept by the calling code. Objects start
' either with every field Nothing or with all fourteen supplied by position to the full
' constructor.
Imports System
Imports Pelravia.BaseEntities

Namespace Model
	Public Class p_AnnexRowFormula
		#Region "Variables Declaration"
		''' <summary>
		''' Every backing field is Nullable, so a field that was never assigned reads as Nothing
		''' with HasValue False rather than as 0 or a default date, and callers must check HasValue
		''' before reading Value.
		''' </summary>
		Private _AnnexRowFormulaId As Nullable(Of Int32)
		Private _AnnexId As Nullable(Of Int32)
		Private _CoefficientItemId As Nullable(Of Int32)
		Private _ChildAnnexId As Nullable(Of Int32)
		Private _ChildColHeadingId As Nullable(Of Int32)
		Private _ChildSchemeContributorId As Nullable(Of Int32)
		Private _ChildCoefficientItemId As Nullable(Of Int32)
		''' <summary>
		''' This is the only Decimal field; the other fields are Int32 identifiers or counters, or
		''' DateTime stamps.
		''' </summary>
		Private _ConstantValue As Nullable(Of Decimal)
		Private _OperatorId As Nullable(Of Int32)
		Private _SeqNo As Nullable(Of Int32)
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
		#End Region
		#Region "Constructors"
		''' <summary>
		''' Leaves all fourteen fields as Nothing, so a new object reports HasValue False on every
		''' property until each is set.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and several share the type Nullable(Of Int32), so swapping two
		''' of them still compiles but stores values in the wrong fields. Each argument is copied
		''' straight into its field with no validation, and a Nothing argument stays Nothing.
		''' </summary>
		Public Sub New(ByVal annexrowformulaid As Nullable(Of Int32), ByVal annexid As Nullable(Of Int32), ByVal coefficientitemid As Nullable(Of Int32), ByVal childannexid As Nullable(Of Int32), ByVal childcolheadingid As Nullable(Of Int32), ByVal childschemecontributorid As Nullable(Of Int32), ByVal childcoefficientitemid As Nullable(Of Int32), ByVal constantvalue As Nullable(Of Decimal), ByVal operatorid As Nullable(Of Int32), ByVal seqno As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
			Me._AnnexRowFormulaId = annexrowformulaid
			Me._AnnexId = annexid
			Me._CoefficientItemId = coefficientitemid
			Me._ChildAnnexId = childannexid
			Me._ChildColHeadingId = childcolheadingid
			Me._ChildSchemeContributorId = childschemecontributorid
			Me._ChildCoefficientItemId = childcoefficientitemid
			Me._ConstantValue = constantvalue
			Me._OperatorId = operatorid
			Me._SeqNo = seqno
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

		#End Region
		#Region "Properties"
		''' <summary>
		''' The attribute marks this column as primary key, identity, auto-increment and read-only.
		''' The setter still accepts any value, so this class does not stop code from assigning the
		''' key.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexRowFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property AnnexRowFormulaId() As Nullable(Of Int32)
			Get
				Return Me._AnnexRowFormulaId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_AnnexRowFormulaId = Value
			End Set
		End Property

		''' <summary>
		''' The attribute declares this column as not nullable and as a reference to AnnexId in
		''' p_Annex. The property type still accepts Nothing, and this class does not enforce the
		''' non-null rule.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property AnnexId() As Nullable(Of Int32)
			Get
				Return Me._AnnexId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_AnnexId = Value
			End Set
		End Property

		''' <summary>
		''' Declared not nullable and pointing at CoefficientItemId in p_CoefficientItem.
		''' ChildCoefficientItemId below points at the same table and column.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CoefficientItemId() As Nullable(Of Int32)
			Get
				Return Me._CoefficientItemId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_CoefficientItemId = Value
			End Set
		End Property

		''' <summary>
		''' Points at AnnexId in p_Annex, the same target as AnnexId above, so one record can refer
		''' to two rows of that table through two columns. The attribute declares this column not
		''' nullable as well.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property ChildAnnexId() As Nullable(Of Int32)
			Get
				Return Me._ChildAnnexId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_ChildAnnexId = Value
			End Set
		End Property

		''' <summary>
		''' This is the first child reference whose attribute allows a database null, unlike
		''' AnnexId, CoefficientItemId and ChildAnnexId. Nothing here is a value the declared column
		''' accepts.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property ChildColHeadingId() As Nullable(Of Int32)
			Get
				Return Me._ChildColHeadingId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_ChildColHeadingId = Value
			End Set
		End Property

		''' <summary>
		''' Nullable reference to SchemeContributorId in p_SchemeContributor. Nothing in the class
		''' requires it to be set together with any other child field.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildSchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property ChildSchemeContributorId() As Nullable(Of Int32)
			Get
				Return Me._ChildSchemeContributorId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_ChildSchemeContributorId = Value
			End Set
		End Property

		''' <summary>
		''' Nullable reference to the same table and column as CoefficientItemId. The two properties
		''' are independent, so they may hold equal or different identifiers.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildCoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property ChildCoefficientItemId() As Nullable(Of Int32)
			Get
				Return Me._ChildCoefficientItemId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_ChildCoefficientItemId = Value
			End Set
		End Property

		''' <summary>
		''' The column is declared as the database type money with precision 19. In SQL Server,
		''' money keeps four decimal places, but a .NET Decimal can hold more. For example, 1.23456
		''' set here may come back as 1.2346 after a round trip through that column.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ConstantValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlMoney), CoreDbType:="money")> Public Overridable Property ConstantValue() As Nullable(Of Decimal)
			Get
				Return Me._ConstantValue
			End Get

			Set(ByVal Value As Nullable(Of Decimal))
				_ConstantValue = Value
			End Set
		End Property

		''' <summary>
		''' Nullable reference to OperatorId in p_Operator. The class itself gives no meaning to a
		''' missing operator; that decision rests with the code that reads this record.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="OperatorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OperatorId", FkTableName:="p_Operator", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property OperatorId() As Nullable(Of Int32)
			Get
				Return Me._OperatorId
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_OperatorId = Value
			End Set
		End Property

		''' <summary>
		''' The attribute declares this column not nullable and not a foreign key, so it holds a
		''' plain integer. The property type still accepts Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property SeqNo() As Nullable(Of Int32)
			Get
				Return Me._SeqNo
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_SeqNo = Value
			End Set
		End Property

		''' <summary>
		''' Declared as a plain nullable integer with no foreign key. The attribute creates no link
		''' to another table for this user identifier, and the class never fills it automatically.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return Me._CreatedBy
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_CreatedBy = Value
			End Set
		End Property

		''' <summary>
		''' The column is declared as SQL Server datetime, with precision 23 and scale 3. That type
		''' stores time in steps of about three milliseconds, so a DateTime with finer ticks may not
		''' compare equal after it is stored and read back.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get

			Set(ByVal Value As Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property

		''' <summary>
		''' Like CreatedBy, this is a nullable plain integer with no foreign key, and nothing in the
		''' class updates it when other properties change.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return Me._LastModifiedBy
			End Get

			Set(ByVal Value As Nullable(Of Int32))
				_LastModifiedBy = Value
			End Set
		End Property

		''' <summary>
		''' Has the same datetime rounding as CreatedOn. No setter in this class stamps it, so it
		''' changes only when code assigns it directly.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get

			Set(ByVal Value As Nullable(Of DateTime))
				' Properties are Overridable, so a subclass may replace this getter or setter.
				' Reading the backing field directly then may not match what the property returns.
				_LastModifiedOn = Value
			End Set
		End Property

		#End Region
	End Class
End Namespace
