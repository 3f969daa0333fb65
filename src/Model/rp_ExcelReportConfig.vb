' Holds one configuration record tied to a report: its report id, a code and description, a sheet,
' row and column number, a calculation sequence, a percentage, audit stamps, and the spname,
' outputparamname, param1, divFactor and isAbsolute values. Each public property reads and writes
' its private backing field directly, with no validation, conversion or derived state. Each
' property also carries an AdDbColumnInfo attribute that declares the matching database column's
' name, type, size, nullability and key role. An instance is filled either by the full
' constructor, which copies every argument into its field, or by the parameterless constructor
' followed by property setters. No order of calls is required.
Imports Microsoft.VisualBasic
Imports System.Data
Imports Pelravia.Bank.Dalc
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
''' <summary>
''' Derives from AdEntity and adds no logic beyond field storage. Every property is Overridable, so
''' a subclass can replace any accessor while keeping the column metadata declared here.
''' </summary>
Public Class rp_ExcelReportConfig
Inherits AdEntity

#Region "Constructors"

''' <summary>
''' constructor without parameters
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' constructor with parameters
''' </summary>
Public Sub New(ByVal excelreportconfigid As System.Nullable(Of Integer), ByVal reportid As System.Nullable(Of Integer), _
 ByVal code As String, ByVal description As String, ByVal sheetnumber As System.Nullable(Of Integer), ByVal rownumber As System.Nullable(Of Integer), _
 ByVal columnnumber As System.Nullable(Of Integer), ByVal calcsequence As System.Nullable(Of Integer), ByVal percentage As System.Nullable(Of Decimal), _
 ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), _
 ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal spname As String, ByVal outputparamname As String, _
 ByVal param1 As String, ByVal divfactor As System.Nullable(Of Integer), ByVal isabsolute As System.Nullable(Of Boolean))
	' Arguments are copied one-to-one into their backing fields, and none is checked. Nothing
	' passed for a column declared AllowDbNull False, such as code or sheetnumber, is stored
	' unchanged, just as a value is.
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
	' These three strings are stored untrimmed and without a length check, although their columns
	' declare a size of 128, so a 200-character value is kept whole in memory.
	_spname = spname
	_outputparamname = outputparamname
	_param1 = param1
	' Both may be passed without a value, which matches the AllowDbNull True declared on the
	' divFactor and isAbsolute columns.
	_divFactor = divfactor
	_isAbsolute = isabsolute
End Sub

#End Region

#Region "Properties"

''' <summary>
''' ExcelReportConfigId of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ExcelReportConfigId", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, _
 IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ExcelReportConfigId() As System.Nullable(Of Integer)
    Get
        ' The column metadata marks this value as identity, auto-increment, primary key and
        ' read-only, but the property itself accepts any assignment. An instance built with the
        ' parameterless constructor has no value here until one is set.
        Return _ExcelReportConfigId
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        ' Assigning here replaces the key outright. Nothing else in the class derives from it or
        ' caches it, so no other member needs updating.
        _ExcelReportConfigId = Value
    End Set
End Property
''' <summary>
''' ReportId of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReportId", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
 FkColumnName:="ReportId", FkTableName:="rp_ReportDesign", NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ReportId() As System.Nullable(Of Integer)
    Get
        ' ReportId is declared a non-null foreign key to the ReportId column of rp_ReportDesign.
        ' In memory, HasValue can still be False, for example right after the parameterless
        ' constructor.
        Return _ReportId
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _ReportId = Value
    End Set
End Property
''' <summary>
''' Code of Type String
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, _
 ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Code() As String
    Get
        ' Code maps to a non-null varchar column of size 50. The getter returns Nothing when no
        ' value has been assigned, and a 60-character string is kept whole, because the setter
        ' applies no limit.
        Return _Code
    End Get
    Set(ByVal Value As String)
        _Code = Value
    End Set
End Property
''' <summary>
''' Description of Type String
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, _
 ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Description() As String
    Get
        ' Of the two varchar columns in this class, only Description allows database nulls, so
        ' Nothing is a valid stored state for it. Its declared size is 1000.
        Return _Description
    End Get
    Set(ByVal Value As String)
        _Description = Value
    End Set
End Property
''' <summary>
''' SheetNumber of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="SheetNumber", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property SheetNumber() As System.Nullable(Of Integer)
    Get
        ' SheetNumber, RowNumber and ColumnNumber are all declared as non-null int columns. The
        ' class does not check that they are positive or within any range, so 0 or -1 is stored
        ' exactly as given.
        Return _SheetNumber
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _SheetNumber = Value
    End Set
End Property
''' <summary>
''' RowNumber of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="RowNumber", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property RowNumber() As System.Nullable(Of Integer)
    Get
        ' RowNumber has the same metadata shape as SheetNumber. Only its ColumnName differs.
        Return _RowNumber
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _RowNumber = Value
    End Set
End Property
''' <summary>
''' ColumnNumber of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColumnNumber", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ColumnNumber() As System.Nullable(Of Integer)
    Get
        ' ColumnNumber likewise differs from RowNumber only in its ColumnName. No relation among
        ' the three position values is enforced here.
        Return _ColumnNumber
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _ColumnNumber = Value
    End Set
End Property
''' <summary>
''' CalcSequence of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CalcSequence", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CalcSequence() As System.Nullable(Of Integer)
    Get
        ' CalcSequence is a non-null int column with IsUnique False. The class imposes no ordering
        ' or uniqueness, so two records with sequence 3 are both stored as given.
        Return _CalcSequence
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _CalcSequence = Value
    End Set
End Property
''' <summary>
''' Percentage of Type Decimal
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, _
 ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
Public Overridable Property Percentage() As System.Nullable(Of Decimal)
    Get
        ' The column is decimal with precision 5 and scale 2, so it holds at most three integer
        ' digits and two decimal places, up to 999.99. A Decimal such as 12.345 carries a third
        ' decimal place that this column's declared scale does not hold, while the property keeps
        ' it unchanged.
        Return _Percentage
    End Get
    Set(ByVal Value As System.Nullable(Of Decimal))
        _Percentage = Value
    End Set
End Property
''' <summary>
''' CreatedBy of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
    Get
        ' CreatedBy and LastModifiedBy are nullable int columns. The class never sets these or the
        ' two timestamps itself, so audit values exist only when a caller assigns them.
        Return _CreatedBy
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _CreatedBy = Value
    End Set
End Property
''' <summary>
''' CreatedOn of Type DateTime
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, _
 ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
    Get
        ' CreatedOn maps to a datetime column with declared precision 23 and scale 3. The Nullable
        ' wrapper lets an unset stamp stay without a value instead of holding DateTime.MinValue.
        Return _CreatedOn
    End Get
    Set(ByVal Value As System.Nullable(Of DateTime))
        _CreatedOn = Value
    End Set
End Property
''' <summary>
''' LastModifiedBy of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
    Get
        ' Same nullable int metadata as CreatedBy. The class does not keep it in step with
        ' LastModifiedOn.
        Return _LastModifiedBy
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _LastModifiedBy = Value
    End Set
End Property
''' <summary>
''' LastModifiedOn of Type DateTime
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, _
 ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
    Get
        ' Same datetime metadata as CreatedOn. Setting it has no effect on CreatedOn or on any
        ' other field.
        Return _LastModifiedOn
    End Get
    Set(ByVal Value As System.Nullable(Of DateTime))
        _LastModifiedOn = Value
    End Set
End Property
''' <summary>
''' spname of Type String
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="spname", ColumnOrdinal:=0, _
 ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
Public Overridable Property spname() As String
    Get
        ' spname, outputparamname and param1 share identical metadata: nvarchar, size 128,
        ' nullable. Each is stored and returned unchanged.
        Return _spname
    End Get
    Set(ByVal Value As String)
        _spname = Value
    End Set
End Property
''' <summary>
''' outputparamname of Type String
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="outputparamname", ColumnOrdinal:=0, _
 ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
Public Overridable Property outputparamname() As String
    Get
        ' Stored exactly as assigned. An empty string and Nothing are kept as two distinct states.
        Return _outputparamname
    End Get
    Set(ByVal Value As String)
        _outputparamname = Value
    End Set
End Property
''' <summary>
''' param1 of Type String
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="param1", ColumnOrdinal:=0, _
 ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
Public Overridable Property param1() As String
    Get
        ' param1 has the same nvarchar 128 nullable metadata as spname and outputparamname.
        Return _param1
    End Get
    Set(ByVal Value As String)
        _param1 = Value
    End Set
End Property
''' <summary>
''' divFactor of Type Integer
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="divFactor", ColumnOrdinal:=0, _
 ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property divFactor() As System.Nullable(Of Integer)
    Get
        ' divFactor is a nullable int column. The setter accepts any integer, 0 and negatives
        ' included, without checking it.
        Return _divFactor
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
        _divFactor = Value
    End Set
End Property
''' <summary>
''' isAbsolute of Type Boolean
''' </summary>
<AdDbColumnInfo(DbType:=Data.DbType.Boolean, ColumnDescription:="", ColumnName:="isAbsolute", ColumnOrdinal:=0, _
 ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, _
 HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
 FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
Public Overridable Property isAbsolute() As System.Nullable(Of Boolean)
    Get
        ' isAbsolute maps to a nullable bit column, which gives three in-memory states: True,
        ' False, or no value.
        Return _isAbsolute
    End Get
    Set(ByVal Value As System.Nullable(Of Boolean))
        _isAbsolute = Value
    End Set
End Property

''' <summary>
''' These are the backing fields for the properties above. Each starts as Nothing or without a
''' value, and that is the entire state of an instance built by the parameterless constructor.
''' </summary>
Private _ExcelReportConfigId As System.Nullable(Of Integer)
Private _ReportId As System.Nullable(Of Integer)
Private _Code As String
Private _Description As String
Private _SheetNumber As System.Nullable(Of Integer)
Private _RowNumber As System.Nullable(Of Integer)
Private _ColumnNumber As System.Nullable(Of Integer)
Private _CalcSequence As System.Nullable(Of Integer)
Private _Percentage As System.Nullable(Of Decimal)
Private _CreatedBy As System.Nullable(Of Integer)
Private _CreatedOn As System.Nullable(Of DateTime)
Private _LastModifiedBy As System.Nullable(Of Integer)
Private _LastModifiedOn As System.Nullable(Of DateTime)
Private _spname As String
Private _outputparamname As String
Private _param1 As String
Private _divFactor As System.Nullable(Of Integer)
Private _isAbsolute As System.Nullable(Of Boolean)

#End Region

End Class
End Namespace
