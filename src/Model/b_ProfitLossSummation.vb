' Holds one profit-and-loss summation record in memory as thirteen nullable fields. Each field is
' exposed through an Overridable property that simply reads or writes it. Every property carries
' an AdDbColumnInfo attribute whose arguments name a database column and describe its type, size,
' nullability and key flags, so code that reads those attributes can map the object to and from a
' table row. No member validates, converts or links values. An instance is filled either field by
' field through the setters or all at once through the thirteen-argument constructor.
Imports System
Imports System.Data
Imports System.Xml.Serialization


Namespace Model

	''' <summary>
	''' Nothing in the class is Shared, so each instance owns its thirteen fields and two instances
	''' never affect each other.
	''' </summary>
	Public Class b_ProfitLossSummation

		#Region "Member Variables"
		''' <summary>
		''' Backing field for the key. It stays Nothing until a setter or the full constructor
		''' assigns it, because the class never generates a value even though the attribute marks
		''' the column as identity.
		''' </summary>
		Private _ProfitLossSummationId As Nullable(Of Int32)
		''' <summary>
		''' Each Nullable field starts as Nothing, so HasValue tells whether a value was ever set,
		''' as distinct from a real zero or DateTime.MinValue.
		''' </summary>
		Private _SummationDate As Nullable(Of DateTime)
		Private _AccountHeadId As Nullable(Of Int32)
		Private _Amount As Nullable(Of Decimal)
		''' <summary>
		''' Remarks is a reference-type String, so its unset state is Nothing rather than a Nullable
		''' without a value.
		''' </summary>
		Private _Remarks As String
		Private _EnteredBy As Nullable(Of Int32)
		Private _PassedBy As Nullable(Of Int32)
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
		''' <summary>
		''' fromDate and toDate are typed and attributed like the other date fields, and nothing in
		''' the class relates the two to each other.
		''' </summary>
		Private _fromDate As Nullable(Of DateTime)
		Private _toDate As Nullable(Of DateTime)
		#End Region

		#Region "Constructors"
		''' <summary>
		''' Leaves every field at Nothing; the explicit Return just ends the empty body.
		''' </summary>
		Public Sub New()
			Return
		End Sub

		''' <summary>
		''' Takes all thirteen values by position in field order and copies each straight into its
		''' field without checks. Seven parameters share Nullable(Of Int32), so passing a user id
		''' meant for passedby in the enteredby slot still compiles and silently stores it in the
		''' wrong field.
		''' </summary>
		Public Sub New(ByVal profitlosssummationid As Nullable(Of Int32), ByVal summationdate As Nullable(Of DateTime), ByVal accountheadid As Nullable(Of Int32), ByVal amount As Nullable(Of Decimal), ByVal remarks As String, ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime))
			' The assignments mirror the parameter list one to one. A new field needs both a
			' parameter and an assignment here, or it stays Nothing for callers of this overload.
			Me._ProfitLossSummationId = profitlosssummationid
			Me._SummationDate = summationdate
			Me._AccountHeadId = accountheadid
			Me._Amount = amount
			Me._Remarks = remarks
			Me._EnteredBy = enteredby
			Me._PassedBy = passedby
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._fromDate = fromdate
			Me._toDate = todate
		End Sub

		#End Region

		#Region "Public Properties"
		''' <summary>
		''' The attribute declares the column as primary key, identity, auto-increment, read-only
		''' and not null, yet the property is Nullable and has a public setter. The class enforces
		''' none of those flags, so any Int32 or Nothing is stored as given.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ProfitLossSummationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Overridable Property ProfitLossSummationId() As Nullable(Of Int32)
			Get
				Return Me._ProfitLossSummationId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				Me._ProfitLossSummationId = value
			End Set
		End Property


		''' <summary>
		''' The attribute gives SummationDate AllowDbNull True, so Nothing here is a value the
		''' described column itself permits.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="SummationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Overridable Property SummationDate() As Nullable(Of DateTime)
			Get
				Return Me._SummationDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				Me._SummationDate = value
			End Set
		End Property


		''' <summary>
		''' The attribute flags a foreign key to AccountHeadId in g_AccountHead with AllowDbNull
		''' False. This setter neither looks up that table nor rejects Nothing, so the class itself
		''' enforces neither rule.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Overridable Property AccountHeadId() As Nullable(Of Int32)
			Get
				Return Me._AccountHeadId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				Me._AccountHeadId = value
			End Set
		End Property


		''' <summary>
		''' Stored as Decimal but described with SqlMoney and CoreDbType money. The setter keeps
		''' full Decimal precision, so a value such as 12.34567 is held unchanged here and the class
		''' does no rounding to the column's scale.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Overridable Property Amount() As Nullable(Of Decimal)
			Get
				Return Me._Amount
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				Me._Amount = value
			End Set
		End Property


		''' <summary>
		''' ColumnSize 100 is only metadata. The setter does not trim or measure the string, so a
		''' 150-character remark is kept whole in the object.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Overridable Property Remarks() As String
			Get
				Return Me._Remarks
			End Get
			Set(ByVal value As String)
				Me._Remarks = value
			End Set
		End Property


		''' <summary>
		''' Unlike AccountHeadId, EnteredBy and PassedBy are plain nullable Int32 values with no
		''' foreign-key flag in their attributes.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Overridable Property EnteredBy() As Nullable(Of Int32)
			Get
				Return Me._EnteredBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				Me._EnteredBy = value
			End Set
		End Property


		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Overridable Property PassedBy() As Nullable(Of Int32)
			Get
				Return Me._PassedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				Me._PassedBy = value
			End Set
		End Property


		''' <summary>
		''' The audit fields CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are not filled
		''' automatically. They hold whatever a caller or the constructor assigns and remain Nothing
		''' otherwise.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				Me._CreatedBy = value
			End Set
		End Property


		''' <summary>
		''' A set value keeps full DateTime resolution in the object. The attribute's SqlDateTime
		''' type is only a description, and no conversion happens here.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
		End Property


		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				Me._LastModifiedBy = value
			End Set
		End Property


		''' <summary>
		''' The setter does not stamp the current time, so changing other properties leaves
		''' LastModifiedOn as it was.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				Me._LastModifiedOn = value
			End Set
		End Property


		''' <summary>
		''' Like every property here, fromDate is Overridable, so a subclass can replace the get or
		''' set logic. The base accessors below are pure field access.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="fromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Overridable Property fromDate() As Nullable(Of DateTime)
			Get
				Return Me._fromDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				Me._fromDate = value
			End Set
		End Property


		''' <summary>
		''' toDate is set independently of fromDate, so a toDate earlier than fromDate is accepted
		''' without complaint.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="toDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Overridable Property toDate() As Nullable(Of DateTime)
			Get
				Return Me._toDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				Me._toDate = value
			End Set
		End Property


		#End Region


	End Class ' b_ProfitLossSummation

End Namespace
