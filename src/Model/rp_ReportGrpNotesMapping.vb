' Holds one row of the rp_ReportGrpNotesMapping table as an AdEntity, with each column kept in a
' nullable private field and exposed through an overridable property. Each property carries an
' AdDbColumnInfoAttribute that records the column's name, database type, size, nullability, key
' role and any foreign-key target, for code that reads the attribute to map properties to columns.
' The getters and setters only pass values through. Flags such as IsReadOnly or AllowDbNull:=False
' are therefore metadata only and are not enforced by this class.
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Encapsulates the 'rp_ReportGrpNotesMapping' table
	''' </summary>
	Public Class rp_ReportGrpNotesMapping
		Inherits AdEntity

#Region "Member Variables"

		''' <summary>
		''' Backs the identity column. It stays Nothing until a value is assigned, because the
		''' parameterless constructor sets no fields.
		''' </summary>
		Private _ReportGrpNotesMappingId As Nullable(Of Integer)
		''' <summary>
		''' This field, NotesId and GroupId are the three properties flagged IsPrimaryKey, so
		''' together they describe a composite key.
		''' </summary>
		Private _ExcelReportConfigId As Nullable(Of Integer)
		Private _NotesId As Nullable(Of Integer)
		Private _GroupId As Nullable(Of Integer)
		Private _CreatedBy As Nullable(Of Integer)
		''' <summary>
		''' Audit timestamps map to SQL datetime columns and accept Nothing for a missing date.
		''' </summary>
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"
		''' <summary>
		''' Leaves every field as Nothing, so an instance can be filled one property at a time.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Takes the columns in field order and copies each argument as given, with no checks.
		''' Nothing is therefore accepted for any of them, including ExcelReportConfigId, whose
		''' attribute sets AllowDbNull:=False.
		''' </summary>
		Public Sub New(ByVal reportgrpnotesmappingid As Nullable(Of Integer), ByVal excelreportconfigid As Nullable(Of Integer), ByVal notesid As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			Me._ReportGrpNotesMappingId = reportgrpnotesmappingid
			Me._ExcelReportConfigId = excelreportconfigid
			Me._NotesId = notesid
			Me._GroupId = groupid
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
#End Region

#Region "Public Properties"
		''' <summary>
		''' Marked identity, auto-increment and read-only, but not primary key. The setter below
		''' still accepts any value. Every attribute in this class gives ColumnOrdinal:=0, so
		''' ColumnName is what tells the columns apart.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReportGrpNotesMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
			IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ReportGrpNotesMappingId() As Nullable(Of Integer)
			Get
				Return _ReportGrpNotesMappingId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_ReportGrpNotesMappingId = Value
			End Set
		End Property
		''' <summary>
		''' References rp_ExcelReportConfig.ExcelReportConfigId. It is the only key column declared
		''' AllowDbNull:=False, although its .NET type is still nullable.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ExcelReportConfigId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=True, FkColumnName:="ExcelReportConfigId", FkTableName:="rp_ExcelReportConfig", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ExcelReportConfigId() As Nullable(Of Integer)
			Get
				Return _ExcelReportConfigId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_ExcelReportConfigId = Value
			End Set
		End Property
		''' <summary>
		''' References g_Notes.NotesId. It is flagged as part of the primary key while also declared
		''' AllowDbNull:=True.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NotesId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=True, FkColumnName:="NotesId", FkTableName:="g_Notes", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property NotesId() As Nullable(Of Integer)
			Get
				Return _NotesId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_NotesId = Value
			End Set
		End Property
		''' <summary>
		''' References rp_Groups.GroupId. Like NotesId, it is a key column that the metadata allows
		''' to be null.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="GroupId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=True, FkColumnName:="GroupId", FkTableName:="rp_Groups", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property GroupId() As Nullable(Of Integer)
			Get
				Return _GroupId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_GroupId = Value
			End Set
		End Property
		''' <summary>
		''' Audit column with no foreign-key target declared, so any integer or Nothing is recorded
		''' as given.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_CreatedBy = Value
			End Set
		End Property
		''' <summary>
		''' Uses DbType.DateTime with SqlDateTime as the provider type. Values outside the SQL
		''' datetime range would be rejected by the database, not here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property
		''' <summary>
		''' Declared with the same metadata as CreatedBy apart from its column name.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_LastModifiedBy = Value
			End Set
		End Property
		''' <summary>
		''' Declared with the same datetime metadata as CreatedOn apart from its column name.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
			IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
			IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				' Returns Nothing if the value was never assigned by the constructor or the
				' setter.
				Return _LastModifiedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_LastModifiedOn = Value
			End Set
		End Property
#End Region

	End Class
	' End of rp_ReportGrpNotesMapping

End Namespace
