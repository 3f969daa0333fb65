' Holds one row of an Excel report configuration as a plain data object, with one private field
' per column and a property pair over each. Each property carries an AdDbColumnInfoAttribute that
' records the column name, database type, size, nullability and key or foreign-key links, so the
' column metadata sits beside each value. The class runs no logic of its own: getters return the
' stored field and setters overwrite it without checks, so size limits and non-null flags in the
' attributes are not enforced here. Objects are built either empty or with every value at once
' through the full constructor.
Namespace Model
	''' <summary>
	''' Every property is declared Overridable, so a subclass can replace any getter or setter; the
	''' backing fields are Private, so an override has to go through MyBase to keep the stored value
	''' in step with what it returns.
	''' </summary>
	Public Class rp_ExcelReportConfig_temp
		Inherits AdEntity

		''' <summary>
		''' Creates a new <see cref="rp_ExcelReportConfig_temp"/> object.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Creates a new <see cref="rp_ExcelReportConfig_temp"/> object.
		''' </summary>
		Public Sub New(ByVal excelreportconfigid As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByVal code As String, ByVal description As String, ByVal sheetnumber As System.Nullable(Of Int32), ByVal rownumber As System.Nullable(Of Int32), ByVal columnnumber As System.Nullable(Of Int32), ByVal calcsequence As System.Nullable(Of Int32), ByVal percentage As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal spname As String, ByVal outputparamname As String, ByVal param1 As String, ByVal divfactor As System.Nullable(Of Int32), ByVal isabsolute As System.Nullable(Of Boolean))
			' The eighteen parameters map one to one, in declaration order, onto the backing
			' fields. The fields are written directly rather than through the Overridable
			' properties, so a subclass's setter override is not run during construction. Values
			' pass through unchanged, and Nothing is accepted even for columns the attributes mark
			' AllowDbNull False. Many parameters share the type Nullable(Of Int32), so swapping
			' for example rownumber and columnnumber still compiles; named arguments make such a
			' mix-up visible.
			_ExcelReportConfigId = excelreportconfigid
			_ReportId = reportid
			_Code = code
			_Description = description
			_SheetNumber = sheetnumber
			_RowNumber = rownumber
			_ColumnNumber = columnnumber
			_CalcSequence = calcsequence
			_Percentage = percentage
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
			_spname = spname
			_outputparamname = outputparamname
			_param1 = param1
			_divFactor = divfactor
			_isAbsolute = isabsolute
		End Sub
		''' <summary>
		''' The attribute marks ExcelReportConfigId as primary key while IsKey, IsIdentity and
		''' IsAutoIncrement are all False, and this class never assigns it, so whoever creates a row
		''' has to supply the value. ColumnOrdinal is 0 here and in every other column attribute of
		''' the class, so only ColumnName tells the columns apart.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ExcelReportConfigId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ExcelReportConfigId() As System.Nullable(Of Int32)
			Get
				Return _ExcelReportConfigId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_ExcelReportConfigId = value
			End Set
		End Property
		''' <summary>
		''' Nullable, so an object from the parameterless constructor reads as having no identifier
		''' (HasValue False) rather than 0; the same holds for every nullable field, and the string
		''' fields start as Nothing.
		''' </summary>
		Private _ExcelReportConfigId As System.Nullable(Of Int32)
		''' <summary>
		''' ReportId is marked as a foreign key to ReportId in rp_ReportDesign, linking each
		''' configuration row to one report design; IsUnique is False, so many rows can share one
		''' ReportId. The column is non-null, yet the property still accepts Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReportId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ReportId", FkTableName:="rp_ReportDesign", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ReportId() As System.Nullable(Of Int32)
			Get
				Return _ReportId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_ReportId = value
			End Set
		End Property
		Private _ReportId As System.Nullable(Of Int32)
		''' <summary>
		''' Code is a varchar of up to 50 characters and non-null in the column metadata; the setter
		''' stores longer strings or Nothing unchanged, so the limit only matters where the value
		''' reaches the database.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Code() As String
			Get
				Return _Code
			End Get
			Set(ByVal value As String)
				_Code = value
			End Set
		End Property
		Private _Code As String
		''' <summary>
		''' Description allows up to 1000 characters and, unlike Code, is nullable in the column
		''' metadata.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Description() As String
			Get
				Return _Description
			End Get
			Set(ByVal value As String)
				_Description = value
			End Set
		End Property
		Private _Description As String
		''' <summary>
		''' SheetNumber, RowNumber and ColumnNumber together name one cell position; their
		''' attributes give no range and nothing here fixes whether counting starts at 0 or 1, so
		''' check the code that reads them before changing stored values.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SheetNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property SheetNumber() As System.Nullable(Of Int32)
			Get
				Return _SheetNumber
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_SheetNumber = value
			End Set
		End Property
		Private _SheetNumber As System.Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RowNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property RowNumber() As System.Nullable(Of Int32)
			Get
				Return _RowNumber
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_RowNumber = value
			End Set
		End Property
		Private _RowNumber As System.Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColumnNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ColumnNumber() As System.Nullable(Of Int32)
			Get
				Return _ColumnNumber
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_ColumnNumber = value
			End Set
		End Property
		Private _ColumnNumber As System.Nullable(Of Int32)
		''' <summary>
		''' CalcSequence is a non-null int with IsUnique False, so two rows of the same report may
		''' carry the same value; this class imposes no order among them.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CalcSequence", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CalcSequence() As System.Nullable(Of Int32)
			Get
				Return _CalcSequence
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_CalcSequence = value
			End Set
		End Property
		Private _CalcSequence As System.Nullable(Of Int32)
		''' <summary>
		''' Percentage maps to decimal with NumericPrecision 5 and NumericScale 2, which allows at
		''' most three digits before the point and two after, so 999.99 is the largest value the
		''' column holds. The .NET Decimal field holds far more: for example 1234.5 fits the
		''' property but not the column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
		Public Overridable Property Percentage() As System.Nullable(Of Decimal)
			Get
				Return _Percentage
			End Get
			Set(ByVal value As System.Nullable(Of Decimal))
				_Percentage = value
			End Set
		End Property
		Private _Percentage As System.Nullable(Of Decimal)
		''' <summary>
		''' CreatedBy and CreatedOn, like the LastModified pair below, are nullable in both property
		''' and column; nothing in this class fills them, so they hold whatever the constructor or a
		''' caller stores.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Int32)
		''' <summary>
		''' CreatedOn maps to SQL datetime (precision 23, scale 3), which keeps milliseconds more
		''' coarsely than .NET DateTime, so a value read back after saving may differ slightly from
		''' the one that was set; the same applies to LastModifiedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As System.Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property
		Private _LastModifiedBy As System.Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
		Private _LastModifiedOn As System.Nullable(Of DateTime)
		''' <summary>
		''' spname, outputparamname and param1 are nullable nvarchar(128) columns, so unlike Code
		''' and Description, which are varchar, they keep Unicode text. The class only stores these
		''' strings; nothing here runs or checks them.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="spname", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
		Public Overridable Property spname() As String
			Get
				Return _spname
			End Get
			Set(ByVal value As String)
				_spname = value
			End Set
		End Property
		Private _spname As String
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="outputparamname", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
		Public Overridable Property outputparamname() As String
			Get
				Return _outputparamname
			End Get
			Set(ByVal value As String)
				_outputparamname = value
			End Set
		End Property
		Private _outputparamname As String
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="param1", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
		Public Overridable Property param1() As String
			Get
				Return _param1
			End Get
			Set(ByVal value As String)
				_param1 = value
			End Set
		End Property
		Private _param1 As String
		''' <summary>
		''' divFactor is a nullable int; a row without a value reads as HasValue False rather than
		''' 0, and reading .Value in that state throws InvalidOperationException, so callers must
		''' decide what Nothing means before using it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="divFactor", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property divFactor() As System.Nullable(Of Int32)
			Get
				Return _divFactor
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_divFactor = value
			End Set
		End Property
		Private _divFactor As System.Nullable(Of Int32)
		''' <summary>
		''' isAbsolute maps to a nullable bit, so the property has three states: True, False and
		''' Nothing. GetValueOrDefault and a VB If test both treat Nothing as False, so a missing
		''' flag and an explicit False look the same unless HasValue is checked first.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="isAbsolute", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property isAbsolute() As System.Nullable(Of Boolean)
			Get
				Return _isAbsolute
			End Get
			Set(ByVal value As System.Nullable(Of Boolean))
				_isAbsolute = value
			End Set
		End Property
		Private _isAbsolute As System.Nullable(Of Boolean)
	End Class
End Namespace
