' Holds one row that links a report to a group, with an optional sequence number and creator and
' modifier stamps. Each column is kept in a private Nullable field and exposed through an
' Overridable property. Each property carries an AdDbColumnInfo attribute that describes the
' matching database column, so other code can map rows to and from this class. The class itself
' does no validation, loading or saving.
Imports System

Namespace Model


	''' <summary>
	''' There are no comments for Pelravia.Bank.Model.rp_ReportGroupMapping in the schema.
	''' </summary>
	Public Class rp_ReportGroupMapping

		''' <summary>
		''' Every backing field is Nullable, so Nothing (HasValue = False) means "not yet set" for
		''' any column, including the three the attributes mark as not allowing database nulls.
		''' </summary>
		Private _ReportGroupMappingId As Nullable(Of Integer)
		Private _ReportId As Nullable(Of Integer)
		''' <summary>
		''' Together with the report id, this identifies which group a report belongs to; the class
		''' does not check that either id exists.
		''' </summary>
		Private _GroupId As Nullable(Of Integer)
		''' <summary>
		''' The optional position of the mapping; nothing here enforces that positions are unique or
		''' contiguous.
		''' </summary>
		Private _SequenceNo As Nullable(Of Integer)
		''' <summary>
		''' The four audit fields are plain values; nothing in this class fills them in when an
		''' object is created or changed.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

		''' <summary>
		''' Leaves all eight fields as Nothing, so a new mapping has no key, report or group until
		''' the properties are set.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are copied positionally, and five of them share the type Nullable(Of Integer),
		''' so swapped arguments still compile. For example, New(Nothing, 5, 7, 1, Nothing, Nothing,
		''' Nothing, Nothing) gives ReportId 5, GroupId 7 and SequenceNo 1, with no key yet.
		''' </summary>
		Public Sub New(ByVal reportgroupmappingid As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByVal sequenceno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			_ReportGroupMappingId = reportgroupmappingid
			_ReportId = reportid
			_GroupId = groupid
			_SequenceNo = sequenceno
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' The attribute marks this column as an identity, auto-increment, read-only primary key,
		''' so its value normally comes from the database after insert. The public setter below
		''' still accepts any value, including Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReportGroupMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property ReportGroupMappingId() As Nullable(Of Integer)
			Get
				Return _ReportGroupMappingId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_ReportGroupMappingId = value
			End Set
		End Property

		''' <summary>
		''' The attribute marks this as a foreign key to the ReportId column of rp_Reports that does
		''' not allow database nulls. The setter still stores Nothing without complaint.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReportId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ReportId", FkTableName:="rp_Reports", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property ReportId() As Nullable(Of Integer)
			Get
				Return _ReportId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_ReportId = value
			End Set
		End Property

		''' <summary>
		''' The attribute marks this as a foreign key to the GroupId column of rp_Groups that does
		''' not allow database nulls. As with ReportId, that flag is only metadata and is not
		''' checked here.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GroupId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="GroupId", FkTableName:="rp_Groups", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property GroupId() As Nullable(Of Integer)
			Get
				Return _GroupId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_GroupId = value
			End Set
		End Property

		''' <summary>
		''' This column allows database nulls and has no default, so Nothing here stands for an
		''' unsequenced mapping.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SequenceNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property SequenceNo() As Nullable(Of Integer)
			Get
				Return _SequenceNo
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_SequenceNo = value
			End Set
		End Property

		''' <summary>
		''' An integer column that allows nulls; it is not declared as a foreign key, so the
		''' attribute records no link to any user table.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' Described as a datetime column of size 8 with SqlDateTime as its provider type. The
		''' property itself accepts any DateTime, including values outside the range SQL Server
		''' datetime can store.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' Like CreatedBy, this is a nullable integer with no foreign key recorded, and only
		''' callers keep it in step with LastModifiedOn.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Same datetime metadata as CreatedOn; the setter stores the value unchanged, so the
		''' caller decides whether it is local or UTC time.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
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
