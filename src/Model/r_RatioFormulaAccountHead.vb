' Holds one row of the r_RatioFormulaAccountHead table, which pairs a ratio formula with an
' account head. A row carries its own identity key, the RatioFormulaId of a row in r_RatioFormula,
' the AccountHeadId of a row in g_AccountHead, and the same four audit columns as r_RatioFormula.
' Values sit in private fields behind Overridable properties, each tagged with an
' AdDbColumnInfoAttribute that describes its column. Neither id is marked unique in the metadata,
' so one formula can appear in several rows with different account heads. The class checks no
' values and holds only the related ids, not the related objects.
Imports Pelravia.Bank.entities

Namespace Model


''' <summary>
''' Entity class which represents the underlying table
''' </summary>
Public Class r_RatioFormulaAccountHead

#Region "Constructors"
''' <summary>
''' Default constructor
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' Full constructor
''' </summary>
Public Sub New( _
		ByVal ratioformulaaccountheadid As System.Nullable(Of System.Int32), _
		ByVal ratioformulaid As System.Nullable(Of System.Int32), _
		ByVal accountheadid As System.Nullable(Of System.Int32), _
		ByVal createdby As System.Nullable(Of System.Int32), _
		ByVal createdon As System.Nullable(Of System.DateTime), _
		ByVal lastmodifiedby As System.Nullable(Of System.Int32), _
		ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
	' As in r_RatioFormula, the fields are set directly, which bypasses any overridden setter. The
	' first three arguments are all Nullable(Of Int32), so swapping ratioformulaid and
	' accountheadid compiles and stores the wrong link.
	_ratioformulaaccountheadid = ratioformulaaccountheadid
	_ratioformulaid = ratioformulaid
	_accountheadid = accountheadid
	_createdby = createdby
	_createdon = createdon
	_lastmodifiedby = lastmodifiedby
	_lastmodifiedon = lastmodifiedon
End Sub

#End Region

#Region "Public Properties"

''' <summary>
''' Database column description - 
''' Database column name - RatioFormulaAccountHeadId
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RatioFormulaAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property RatioFormulaAccountHeadId As System.Nullable(Of System.Int32)
Get
	' The attribute marks this column as the identity primary key, generated on insert. On a fresh
	' instance HasValue is False until a key is assigned.
	return _ratioformulaaccountheadid
End Get
Set
   _ratioformulaaccountheadid = value
End Set
End Property
Private _ratioformulaaccountheadid As System.Nullable(Of System.Int32)

''' <summary>
''' Database column description - 
''' Database column name - RatioFormulaId
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RatioFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="RatioFormulaId", FkTableName:="r_RatioFormula", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property RatioFormulaId As System.Nullable(Of System.Int32)
Get
	' This is a foreign key to r_RatioFormula.RatioFormulaId, so it must hold the id of an
	' existing formula; for example, a formula whose RatioFormulaId is 7 is linked by setting 7
	' here. The column is AllowDbNull:=False even though the property type allows Nothing.
	return _ratioformulaid
End Get
Set
   _ratioformulaid = value
End Set
End Property
Private _ratioformulaid As System.Nullable(Of System.Int32)

''' <summary>
''' Database column description - 
''' Database column name - AccountHeadId
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountHeadId As System.Nullable(Of System.Int32)
Get
	' This is a foreign key to g_AccountHead.AccountHeadId, also AllowDbNull:=False. A Nullable
	' left without a value here does not meet that column rule, and nothing in the setter stops
	' it.
	return _accountheadid
End Get
Set
   _accountheadid = value
End Set
End Property
Private _accountheadid As System.Nullable(Of System.Int32)

''' <summary>
''' Database column description - 
''' Database column name - CreatedBy
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy As System.Nullable(Of System.Int32)
Get
	' The audit columns that follow are nullable in both the metadata and the property types, and
	' this class never fills them itself.
	return _createdby
End Get
Set
   _createdby = value
End Set
End Property
Private _createdby As System.Nullable(Of System.Int32)

''' <summary>
''' Database column description - 
''' Database column name - CreatedOn
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn As System.Nullable(Of System.DateTime)
Get
	' Stores the assigned DateTime exactly as given; the datetime column's scale of 3 is not
	' applied here.
	return _createdon
End Get
Set
   _createdon = value
End Set
End Property
Private _createdon As System.Nullable(Of System.DateTime)

''' <summary>
''' Database column description - 
''' Database column name - LastModifiedBy
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy As System.Nullable(Of System.Int32)
Get
	return _lastmodifiedby
End Get
Set
   _lastmodifiedby = value
End Set
End Property
Private _lastmodifiedby As System.Nullable(Of System.Int32)

''' <summary>
''' Database column description - 
''' Database column name - LastModifiedOn
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn As System.Nullable(Of System.DateTime)
Get
	' LastModifiedOn is independent of CreatedOn; nothing here keeps it later than or equal to
	' CreatedOn.
	return _lastmodifiedon
End Get
Set
   _lastmodifiedon = value
End Set
End Property
Private _lastmodifiedon As System.Nullable(Of System.DateTime)

#End Region ' Public Properties

End Class

End Namespace
