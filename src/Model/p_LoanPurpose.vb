' Holds one row of a loan-purpose table as an object with one nullable property per column. Each
' property is tagged with AdDbColumnInfoAttribute, which records the column name, database type,
' size, nullability and key or foreign-key flags. The class itself never reads that metadata; only
' code that reflects over the attributes can use it to map rows to objects. An instance is filled
' either by the parameterless constructor followed by property setters, or by the full
' constructor, which sets every backing field in one call. No property validates, trims or
' converts its value, so the limits described in the attributes are not enforced inside this
' class.
Imports System
Imports System.ComponentModel
Imports Pelravia.Bank.Model
Imports Pelravia.Bank.Common
Imports AdDataAccessComponent

Namespace Model 

''' <summary>
''' Every property is Overridable, so a derived class can add behaviour to any getter or setter
''' without changing how the column attributes are declared.
''' </summary>
Public Class p_LoanPurpose  
	''' <summary>
	''' Leaves every field as Nothing, including Name and Status, whose attributes mark their
	''' columns as not allowing nulls; the caller must set them before the object reflects a
	''' complete row.
	''' </summary>
	Public Sub New()

	End Sub
	
	''' <summary>
	''' Arguments are positional and several share a type, so swapping code, name and remarks, or
	''' two of the Int32 ids, still compiles but puts values in the wrong fields; the order is id,
	''' type id, code, name, remarks, status, then the four audit values.
	''' </summary>
	Public Sub New(ByVal loanpurposeid As System.Nullable(Of System.Int32) , ByVal loanpurposetypeid As System.Nullable(Of System.Int32) , ByVal code As System.String , ByVal name As System.String , ByVal remarks As System.String , ByVal status As System.Nullable(Of System.Int32) , ByVal createdby As System.Nullable(Of System.Int32) , ByVal createdon As System.Nullable(Of System.DateTime) , ByVal lastmodifiedby As System.Nullable(Of System.Int32) , ByVal lastmodifiedon As System.Nullable(Of System.DateTime) )
' Assigns the backing fields directly rather than going through the Overridable setters, so any
' override in a derived class is not run during construction.
_LoanPurposeId = loanpurposeid
_LoanPurposeTypeId = loanpurposetypeid
_Code = code
_Name = name
_Remarks = remarks
_Status = status
_CreatedBy = createdby
_CreatedOn = createdon
_LastModifiedBy = lastmodifiedby
_LastModifiedOn = lastmodifiedon
	End Sub
	
	#Region "Model Properties"
	#Region "LoanPurposeId"
	
	''' <summary>
	''' The attribute flags this column as identity, auto-increment, primary key and read-only,
	''' while the property type still allows Nothing, so an instance can exist before it has been
	''' given an id.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanPurposeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=false, AllowDbNull:=false, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property LoanPurposeId() As System.Nullable(Of System.Int32) 
	Get
		Return _LoanPurposeId
	End Get
	Set
		' The setter accepts any value, including Nothing, even though the attribute marks the
		' column read-only; that flag has no effect inside this class.
		_LoanPurposeId = value
	End Set
	End Property
	Private _LoanPurposeId as System.Nullable(Of System.Int32) 
	#End Region
	
	#Region "LoanPurposeTypeId"
	
	''' <summary>
	''' Foreign key to the LoanPurposeTypeId column of p_LoanPurposeType; the column disallows
	''' nulls, but the property accepts Nothing and nothing here checks that the referenced row
	''' exists.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanPurposeTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=false, AllowDbNull:=false, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanPurposeTypeId", FkTableName:="p_LoanPurposeType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property LoanPurposeTypeId() As System.Nullable(Of System.Int32) 
	Get
		Return _LoanPurposeTypeId
	End Get
	Set
		_LoanPurposeTypeId = value
	End Set
	End Property
	Private _LoanPurposeTypeId as System.Nullable(Of System.Int32) 
	#End Region
	
	#Region "Code"
	
	''' <summary>
	''' Optional varchar column of size 10; the setter does not truncate, so a 12-character code is
	''' held in full here and only the storage layer can reject or cut it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=false, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property Code() As System.String 
	Get
		Return _Code
	End Get
	Set
		_Code = value
	End Set
	End Property
	Private _Code as System.String 
	#End Region
	
	#Region "Name"
	
	''' <summary>
	''' Required varchar of size 100; an empty string and Nothing are both accepted by the property,
	''' and only Nothing conflicts with the non-null column.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=false, AllowDbNull:=false, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property Name() As System.String 
	Get
		Return _Name
	End Get
	Set
		_Name = value
	End Set
	End Property
	Private _Name as System.String 
	#End Region
	
	#Region "Remarks"
	
	''' <summary>
	''' Optional varchar of size 255, the widest text column in this class.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=false, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property Remarks() As System.String 
	Get
		Return _Remarks
	End Get
	Set
		_Remarks = value
	End Set
	End Property
	Private _Remarks as System.String 
	#End Region
	
	#Region "Status"
	
	''' <summary>
	''' Required int column; no allowed status values are defined in this class, so any Int32 or
	''' Nothing can be stored.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=false, AllowDbNull:=false, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property Status() As System.Nullable(Of System.Int32) 
	Get
		Return _Status
	End Get
	Set
		_Status = value
	End Set
	End Property
	Private _Status as System.Nullable(Of System.Int32) 
	#End Region
	
	#Region "CreatedBy"
	
	''' <summary>
	''' Optional int audit column; the property just holds whatever integer the caller supplies.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=false, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32) 
	Get
		Return _CreatedBy
	End Get
	Set
		_CreatedBy = value
	End Set
	End Property
	Private _CreatedBy as System.Nullable(Of System.Int32) 
	#End Region
	
	#Region "CreatedOn"
	
	''' <summary>
	''' CreatedOn is the only column here whose attribute sets HasDefaultValue to True, so an insert
	''' that omits it can leave the value to the database.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=false, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime) 
	Get
		Return _CreatedOn
	End Get
	Set
		_CreatedOn = value
	End Set
	End Property
	Private _CreatedOn as System.Nullable(Of System.DateTime) 
	#End Region
	
	#Region "LastModifiedBy"
	
	''' <summary>
	''' LastModifiedBy and LastModifiedOn are separate properties, and neither setter updates the
	''' other, so callers must set both together when recording a change.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=false, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32) 
	Get
		Return _LastModifiedBy
	End Get
	Set
		_LastModifiedBy = value
	End Set
	End Property
	Private _LastModifiedBy as System.Nullable(Of System.Int32) 
	#End Region
	
	#Region "LastModifiedOn"
	
	''' <summary>
	''' Optional datetime column with precision 23 and scale 3, the same shape as CreatedOn but
	''' without a database default.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=false, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime) 
	Get
		Return _LastModifiedOn
	End Get
	Set
		_LastModifiedOn = value
	End Set
	End Property
	Private _LastModifiedOn as System.Nullable(Of System.DateTime) 
	#End Region
	#End Region
	
	
End Class
End Namespace
