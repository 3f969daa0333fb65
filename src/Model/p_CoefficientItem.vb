' Holds one row of the coefficient item table as an in-memory object. Each column value lives in a
' private field and is read or written only through a matching public property. Every property
' carries an AdDbColumnInfo attribute that records its column name, database type, size,
' nullability, key and foreign-key links, so code that reads these attributes can map the object
' to and from the table. An object is filled either through the twelve-argument constructor or by
' setting properties after the empty constructor, and no member checks or converts the values it
' stores.
Option Strict On
Option Explicit On 

Imports System

Namespace Model
	Public Class p_CoefficientItem

		''' <summary>
		''' Nullable so that an object can exist before its identity value is known; Nothing means
		''' no value has been set yet.
		''' </summary>
		Private _CoefficientItemId As System.Nullable(Of Integer)

		''' <summary>
		''' Nullable in memory although the column does not allow nulls, so Nothing here only means
		''' the link has not been set.
		''' </summary>
		Private _CoefficientHeadId As System.Nullable(Of Integer)

		Private _Code As String

		Private _Name As String

		Private _SeqNo As System.Nullable(Of Integer)

		Private _Remarks As String

		''' <summary>
		''' Optional link; its column allows nulls, so Nothing maps naturally to a missing constant.
		''' </summary>
		Private _ConstantId As System.Nullable(Of Integer)

		Private _Status As System.Nullable(Of Integer)

		Private _CreatedBy As System.Nullable(Of Integer)

		''' <summary>
		''' The only column whose attribute declares HasDefaultValue as True.
		''' </summary>
		Private _CreatedOn As System.Nullable(Of Date)

		Private _LastModifiedBy As System.Nullable(Of Integer)

		Private _LastModifiedOn As System.Nullable(Of Date)


		''' <summary>
		''' Leaves every field at its default: each Nullable field has HasValue False and each
		''' String is Nothing. Code that creates an instance first and then assigns properties one
		''' by one relies on this constructor.
		''' </summary>
		Public Sub New()
		MyBase.New
		End Sub


		''' <summary>
		''' Copies each argument straight into its field in declaration order, with no validation,
		''' trimming or defaulting. Several adjacent parameters share the type Nullable(Of Integer),
		''' for example constantid, status and createdby, so passing them in the wrong order still
		''' compiles and silently stores values in the wrong columns. Passing Nothing for
		''' coefficientitemid gives an object whose identity is not yet set.
		''' </summary>
		Public Sub New(ByVal coefficientitemid As System.Nullable(Of Integer), ByVal coefficientheadid As System.Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal constantid As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
		MyBase.New
			Me._CoefficientItemId = coefficientitemid
			Me._CoefficientHeadId = coefficientheadid
			Me._Code = code
			Me._Name = name
			Me._SeqNo = seqno
			Me._Remarks = remarks
			Me._ConstantId = constantid
			Me._Status = status
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub


		''' <summary>
		''' Marks CoefficientItemId as the primary key and as an identity, auto-increment and
		''' read-only column. The setter below still accepts any value, so whether the value is
		''' written back depends on the code that reads this attribute.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CoefficientItemId() As System.Nullable(Of Integer)
			Get
				Return Me._CoefficientItemId
			End Get
			Set
				' Plain assignment; Nothing is accepted even though the column is not nullable.
				Me._CoefficientItemId = value
			End Set
		End Property

		''' <summary>
		''' Declares a foreign key to the CoefficientHeadId column of p_CoefficientHead, with nulls
		''' disallowed in the table.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientHeadId", FkTableName:="p_CoefficientHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CoefficientHeadId() As System.Nullable(Of Integer)
			Get
				Return Me._CoefficientHeadId
			End Get
			Set
				Me._CoefficientHeadId = value
			End Set
		End Property

		''' <summary>
		''' Code is a varchar column of size 10 that allows nulls. The setter does not enforce the
		''' length, so a longer string is held in memory unchanged.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property Code() As String
			Get
				Return Me._Code
			End Get
			Set
				Me._Code = value
			End Set
		End Property

		''' <summary>
		''' Name is a required varchar column of size 100. The String property can still hold
		''' Nothing or a longer value, because only the attribute records these limits.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				Me._Name = value
			End Set
		End Property

		''' <summary>
		''' SeqNo is a required int column. Nothing is accepted in memory because the property type
		''' is Nullable.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property SeqNo() As System.Nullable(Of Integer)
			Get
				Return Me._SeqNo
			End Get
			Set
				Me._SeqNo = value
			End Set
		End Property

		''' <summary>
		''' Remarks is an optional varchar column of size 255. Like the other string properties, its
		''' setter stores the value exactly as given.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property Remarks() As String
			Get
				Return Me._Remarks
			End Get
			Set
				Me._Remarks = value
			End Set
		End Property

		''' <summary>
		''' Declares a foreign key to the ConstantId column of p_Constant. Unlike CoefficientHeadId,
		''' this column allows nulls.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ConstantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ConstantId", FkTableName:="p_Constant", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ConstantId() As System.Nullable(Of Integer)
			Get
				Return Me._ConstantId
			End Get
			Set
				Me._ConstantId = value
			End Set
		End Property

		''' <summary>
		''' Status is a required int column. The class gives no meaning to particular numbers and
		''' accepts any Integer value.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property Status() As System.Nullable(Of Integer)
			Get
				Return Me._Status
			End Get
			Set
				Me._Status = value
			End Set
		End Property

		''' <summary>
		''' CreatedBy, LastModifiedBy and the two date columns below form audit fields. All four
		''' allow nulls, and the class never sets them on its own.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set
				Me._CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' CreatedOn is a datetime column whose attribute records a default value. The property
		''' itself applies no default, so a new object holds Nothing until it is assigned.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn() As System.Nullable(Of Date)
			Get
				Return Me._CreatedOn
			End Get
			Set
				' Stores the Date exactly as given; the class does not compare it with
				' LastModifiedOn.
				Me._CreatedOn = value
			End Set
		End Property

		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set
				Me._LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' LastModifiedOn is an optional datetime column like CreatedOn, but it has no recorded
		''' default.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
			Get
				Return Me._LastModifiedOn
			End Get
			Set
				' Plain assignment, so keeping this value current when the object changes is left
				' to the callers.
				Me._LastModifiedOn = value
			End Set
		End Property

	End Class

End Namespace
