' Holds one row of the r_RatioFormula table in memory: a ratio formula's identity key, a short
' code, a name and a caption, plus who created and last modified it and when. Each value lives in
' a private field behind an Overridable property. The AdDbColumnInfoAttribute on each property
' records that column's name, database type, size, nullability and key flags. An instance is built
' either empty and then filled through the properties, or all at once through the full
' constructor. No property checks the value it is given, so the column rules recorded in the
' attributes are not applied by this class.
Imports Pelravia.Bank.entities

Namespace Model


''' <summary>
''' Entity class which represents the underlying table
''' </summary>
Public Class r_RatioFormula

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
		ByVal ratioformulaid As System.Nullable(Of System.Int32), _
		ByVal code as System.String, _
		ByVal name as System.String, _
		ByVal caption as System.String, _
		ByVal createdby As System.Nullable(Of System.Int32), _
		ByVal createdon As System.Nullable(Of System.DateTime), _
		ByVal lastmodifiedby As System.Nullable(Of System.Int32), _
		ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
	' The full constructor writes the private fields directly rather than going through the
	' properties, so a subclass that overrides a setter sees none of these assignments. The
	' arguments are positional and several share a type, so passing createdby where lastmodifiedby
	' belongs still compiles and stores the values in the wrong fields.
	_ratioformulaid = ratioformulaid
	_code = code
	_name = name
	_caption = caption
	' The audit user ids are Nullable(Of Int32), so passing Nothing leaves HasValue False, which
	' matches AllowDbNull:=True on these columns.
	_createdby = createdby
	_createdon = createdon
	_lastmodifiedby = lastmodifiedby
	_lastmodifiedon = lastmodifiedon
End Sub

#End Region

#Region "Public Properties"

''' <summary>
''' Database column description - 
''' Database column name - RatioFormulaId
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RatioFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property RatioFormulaId As System.Nullable(Of System.Int32)
Get
	' On an instance made with the default constructor this returns a Nullable with HasValue False
	' until a key is assigned. The attribute marks the column as identity, auto-increment and
	' primary key, so the database produces the number when the row is inserted.
	return _ratioformulaid
End Get
Set
   ' The setter accepts any value, including Nothing, even though the attribute flags the column
   ' as read-only; nothing in this class reads the attribute.
   _ratioformulaid = value
End Set
End Property
Private _ratioformulaid As System.Nullable(Of System.Int32)

''' <summary>
''' Database column description - 
''' Database column name - Code
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Code as System.String
Get
	' Code maps to a varchar column of size 50 that allows nulls. The property neither trims nor
	' checks length, so a 60-character string is kept whole here.
	return _code
End Get
Set
   _code = value
End Set
End Property
Private _code as System.String


''' <summary>
''' Database column description - 
''' Database column name - Name
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Name as System.String
Get
	' Name maps to a varchar column of size 255 with AllowDbNull:=False. Even so, the field is
	' Nothing after the default constructor and stays Nothing unless a value is assigned.
	return _name
End Get
Set
   _name = value
End Set
End Property
Private _name as System.String


''' <summary>
''' Database column description - 
''' Database column name - Caption
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Caption", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Caption as System.String
Get
	' Caption has the same shape as Name: 255 characters and not nullable in the column metadata,
	' with no check in the setter.
	return _caption
End Get
Set
   _caption = value
End Set
End Property
Private _caption as System.String


''' <summary>
''' Database column description - 
''' Database column name - CreatedBy
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy As System.Nullable(Of System.Int32)
Get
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
	' CreatedOn maps to a datetime column whose metadata gives precision 23 and scale 3. The
	' property keeps whatever DateTime is assigned, with no rounding applied here.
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
	' LastModifiedBy and LastModifiedOn mirror CreatedBy and CreatedOn. Nothing in this class
	' updates them when another property changes.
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
