' Holds one row of a method master table as a plain object: eight fields, each exposed through an
' Overridable property whose attribute records the matching column's name, database type, size,
' nullability and key flags. The class itself neither reads those attributes nor opens a database.
' The Imports bring the attribute type and the SqlTypes names used inside the attributes into
' scope. An instance is filled either field by field through the setters or all at once through
' the full constructor. The attributes are metadata only and have an effect only where other code
' reads them by reflection.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.DAConfig.DataAccess
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter; the full
''' constructor writes the backing fields directly and therefore skips such overrides.
''' </summary>
Public Class c_NPAMethodMaster
#Region "Constructors"
''' <summary>
''' Leaves every field at its default: Nothing for the strings and an empty value (HasValue False)
''' for the nullable numbers and dates.
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' Copies the eight arguments into the backing fields in the same order as the properties, with no
''' checks. Passing Nothing for npamethodmasterid gives an object without a key value, which the
''' identity flag on that column allows for a row the database has not yet numbered.
''' </summary>
Public Sub New(ByVal npamethodmasterid As System.Nullable(Of Integer), ByVal method As String, ByVal description As String, ByVal procedurename As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
_NPAMethodMasterId = npamethodmasterid
_Method = method
_Description = description
_ProcedureName = procedurename
_CreatedBy = createdby
_CreatedOn = createdon
_LastModifiedBy = lastmodifiedby
_LastModifiedOn = lastmodifiedon
End Sub
#End Region
#Region "Variables and Properties"

		
		Private _NPAMethodMasterId as System.Nullable(Of Integer)		
		''' <summary>
		''' The key column is marked primary key, identity, auto-increment and read-only in the
		''' attribute, so its value is meant to come from the database. The setter still accepts any
		''' value, because the attribute is not consulted here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NPAMethodMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property NPAMethodMasterId() As System.Nullable(Of Integer)
Get
Return(_NPAMethodMasterId)
End Get
Set
_NPAMethodMasterId = Value
End Set
End Property
		
		
		Private _Method as String		
		''' <summary>
		''' ColumnSize 10 and AllowDbNull False describe the column only. The setter stores any
		''' string unchanged, including Nothing or text longer than 10 characters, so any length or
		''' null rule has to be applied where the object is saved.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Method", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False,  IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Method() As String
Get
Return(_Method)
End Get
Set
_Method = Value
End Set
End Property
		
		
		Private _Description as String		
		''' <summary>
		''' Same pattern as Method, but for a 500-character column; the property neither trims the
		''' text nor checks its length.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False,  IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Description() As String
Get
Return(_Description)
End Get
Set
_Description = Value
End Set
End Property
		
		
		Private _ProcedureName as String		
		''' <summary>
		''' Unlike Method and Description, this column allows database nulls, so Nothing here
		''' corresponds to a valid column value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ProcedureName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False,  IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property ProcedureName() As String
Get
Return(_ProcedureName)
End Get
Set
_ProcedureName = Value
End Set
End Property
		
		
		Private _CreatedBy as System.Nullable(Of Integer)		
		''' <summary>
		''' Declared as Nullable(Of Integer) because the column allows nulls; an empty value stays
		''' distinct from 0.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
Get
Return(_CreatedBy)
End Get
Set
_CreatedBy = Value
End Set
End Property
		
		
		Private _CreatedOn as System.Nullable(Of DateTime)		
		''' <summary>
		''' The Nullable(Of DateTime) field lets a missing date stay distinct from
		''' DateTime.MinValue, matching a column that allows nulls.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,  IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
Get
Return(_CreatedOn)
End Get
Set
_CreatedOn = Value
End Set
End Property
		
		
		Private _LastModifiedBy as System.Nullable(Of Integer)		
		''' <summary>
		''' Same shape as CreatedBy: a nullable int column with no default value in the attribute,
		''' so the field stays empty unless it is set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
Get
Return(_LastModifiedBy)
End Get
Set
_LastModifiedBy = Value
End Set
End Property
		
		
		Private _LastModifiedOn as System.Nullable(Of DateTime)		
		''' <summary>
		''' Same shape as CreatedOn; nothing in this class updates it automatically when other
		''' properties change, so callers must set it themselves.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,  IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
Get
Return(_LastModifiedOn)
End Get
Set
_LastModifiedOn = Value
End Set
End Property
		
		
		
#End Region
End Class
End Namespace
