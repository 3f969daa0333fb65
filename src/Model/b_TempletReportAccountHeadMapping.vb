' Holds one mapping record that ties an account head to a templet report row and a templet report
' column, as a plain object whose properties carry AdDbColumnInfo column metadata. Three of its
' ids are declared foreign keys through FkTableName and FkColumnName, pointing at
' b_TempletReportRows, b_TempletReportColumns and g_AccountHead. The mapping's own id is declared
' the identity primary key. Each property only reads or writes its backing field, so the
' relationships and the nullability rules exist only as attribute metadata for outside readers.
' The audit fields repeat the declarations used in b_TempletReport.
Namespace Model

	Public Class b_TempletReportAccountHeadMapping

		''' <summary>
		''' All eight fields are Nullable, so any of them can be Nothing in memory, including the
		''' three ids that the attributes relate to other tables.
		''' </summary>
		Private _TempletReportAccountHeadMappingId As Nullable(Of Integer)
		Private _TempletReportRowId As Nullable(Of Integer)
		Private _TempletColumnsId As Nullable(Of Integer)
		Private _AccountHeadId As Nullable(Of Integer)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

		''' <summary>
		''' Produces a mapping with every field at Nothing. AccountHeadId is declared non-null, so
		''' it must be assigned before the object matches a complete row as its attribute describes
		''' it.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Assigns the eight arguments to their fields in parameter order. The four leading
		''' parameters are all Nullable(Of Integer), so swapping the row and column ids still
		''' compiles without warning. Each call must keep the order mapping id, row id, column id,
		''' account head id.
		''' </summary>
		Public Sub New(ByVal templetreportaccountheadmappingid As Nullable(Of Integer), _
						ByVal templetreportrowid As Nullable(Of Integer), _
						ByVal templetcolumnsid As Nullable(Of Integer), _
						ByVal accountheadid As Nullable(Of Integer), _
						ByVal createdby As Nullable(Of Integer), _
						ByVal createdon As Nullable(Of DateTime), _
						ByVal lastmodifiedby As Nullable(Of Integer), _
						ByVal lastmodifiedon As Nullable(Of DateTime))

			_TempletReportAccountHeadMappingId = templetreportaccountheadmappingid
			_TempletReportRowId = templetreportrowid
			_TempletColumnsId = templetcolumnsid
			_AccountHeadId = accountheadid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' Carries the same key metadata as TempletReportId in b_TempletReport: primary key,
		''' identity, auto-increment and read-only in the attribute. The setter still accepts any
		''' value, including Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportAccountHeadMappingId", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TempletReportAccountHeadMappingId() As Nullable(Of Integer)
			Get
				Return _TempletReportAccountHeadMappingId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_TempletReportAccountHeadMappingId = value
			End Set
		End Property

		''' <summary>
		''' Declared AllowDbNull True, so under its column metadata a mapping may have no row id.
		''' The foreign key target is TempletReportRowId in b_TempletReportRows.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportRowId", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TempletReportRowId", FkTableName:="b_TempletReportRows", _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TempletReportRowId() As Nullable(Of Integer)
			Get
				Return _TempletReportRowId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_TempletReportRowId = value
			End Set
		End Property

		''' <summary>
		''' References the table b_TempletReportColumns while keeping the column name
		''' TempletColumnsId on both sides of the key. Like the row id, it allows null.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TempletColumnsId", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TempletColumnsId", FkTableName:="b_TempletReportColumns", _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TempletColumnsId() As Nullable(Of Integer)
			Get
				Return _TempletColumnsId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_TempletColumnsId = value
			End Set
		End Property

		''' <summary>
		''' Unlike the row and column ids, this one is declared AllowDbNull False, making it the
		''' only foreign key here that the metadata requires. The Nullable property still returns
		''' Nothing until a value is set.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountHeadId() As Nullable(Of Integer)
			Get
				Return _AccountHeadId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_AccountHeadId = value
			End Set
		End Property

		''' <summary>
		''' The audit columns from here down carry the same metadata as in b_TempletReport. This
		''' class sets none of them itself, so each stays Nothing unless a caller or the constructor
		''' supplies it.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' Precision 23 and scale 3 again match the SQL Server datetime type given in CoreDbType.
		''' The stored DateTime is kept exactly as assigned, with no rounding here.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' The setter does not compare this value with CreatedOn, so an edit time earlier than the
		''' creation time is stored without complaint.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

	End Class

End Namespace
