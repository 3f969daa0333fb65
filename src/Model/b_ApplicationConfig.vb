' Holds one row of application configuration as a plain data object: an identity, the owning
' organisation element, a named connection string and its text, audit stamps for creation and last
' change, and a default backup path. Each value lives in a private backing field behind an
' Overridable property. The getter and setter pass the value straight through, with no validation
' or change notification. Each property carries an AdDbColumnInfo attribute with its column
' metadata, so code that reads those attributes can map the object to its table. The object can be
' created empty and filled through its properties, or filled in one step by the nine-argument
' constructor.
Imports System.ComponentModel

Namespace Model

Public Class b_ApplicationConfig
	Inherits AdEntity

	#Region " {D174996C-7E01-482C-B0BE-91D26D76E547} Constructor "

	' Summary: default constructor without parameters
  Public Sub New()
		'empty by design
	End Sub

	' Summary: constructor
	Public Sub New(  applicationconfigid as System.Nullable(Of Integer)   ,   orgelementid as System.Nullable(Of Integer)   ,   connectionstringname as String   ,   connectionstring as String   ,   createdby as System.Nullable(Of Integer)   ,   createdon as System.Nullable(Of DateTime)   ,   lastmodifyby as System.Nullable(Of Integer)   ,   lastmodifyon as System.Nullable(Of DateTime)   ,   defaultbackuppath as String   )
		' Copies the nine arguments into the backing fields, not through the properties, so
		' Overridable setters in a derived class do not run during construction. Nothing is
		' checked here, so Nothing can land in fields whose attribute says AllowDbNull False.
		_ApplicationConfigId = applicationconfigid
		_OrgElementId = orgelementid
		_ConnectionStringName = connectionstringname
		_ConnectionString = connectionstring
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifyBy = lastmodifyby
		_LastModifyOn = lastmodifyon
		_DefaultBackupPath = defaultbackuppath
	End Sub

	#End Region

	#Region " {0549E26A-A87B-4805-9DE6-8A1AC7BB0290} Model properties "

	''' <summary>
	''' Nullable, so a new, unsaved object can have no id yet. The attribute marks this column as
	''' identity, auto-increment, primary key and read-only, but the setter below still accepts any
	''' value.
	''' </summary>
	Private _ApplicationConfigId As System.Nullable(Of Integer)
	''' <summary>
	''' Every attribute in this class gives ColumnOrdinal 0, so column order cannot be taken from
	''' these attributes.
	''' </summary>
	<AdDbColumnInfo(DbType := Data.DbType.Int32, ColumnDescription:= "", ColumnName := "ApplicationConfigId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:=True , IsAutoIncrement := True, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := True, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
	Public Overridable Property ApplicationConfigId() As System.Nullable(Of Integer) 
		Get
			Return _ApplicationConfigId
		End Get
		Set
			_ApplicationConfigId = Value
		End Set
	End Property

	''' <summary>
	''' By its attribute, this is a foreign key to the OrgElementId column of g_OrgElement. The
	''' Nullable type allows Nothing in memory even though the attribute marks the column as
	''' non-nullable.
	''' </summary>
	Private _OrgElementId As System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType := Data.DbType.Int32, ColumnDescription:= "Branch id, FK- g_OrgElement", ColumnName := "OrgElementId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := True, FkColumnName := "OrgElementId", FkTableName := "g_OrgElement", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
	Public Overridable Property OrgElementId() As System.Nullable(Of Integer) 
		Get
			Return _OrgElementId
		End Get
		Set
			_OrgElementId = Value
		End Set
	End Property

	Private _ConnectionStringName As String 
	''' <summary>
	''' The attribute gives a column size of 50, but this property neither trims nor rejects longer
	''' text.
	''' </summary>
	<AdDbColumnInfo(DbType := Data.DbType.String, ColumnDescription:= "Name of connection string.", ColumnName := "ConnectionStringName", ColumnOrdinal:= 0, ColumnSize:= 50, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
	Public Overridable Property ConnectionStringName() As String 
		Get
			Return _ConnectionStringName
		End Get
		Set
			_ConnectionStringName = Value
		End Set
	End Property

	''' <summary>
	''' Holds the full connection string, which the attribute describes as varchar with a column
	''' size of 1000. The getter returns the stored text unchanged.
	''' </summary>
	Private _ConnectionString As String 
	<AdDbColumnInfo(DbType := Data.DbType.String, ColumnDescription:= "Database connection string.", ColumnName := "ConnectionString", ColumnOrdinal:= 0, ColumnSize:= 1000, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
	Public Overridable Property ConnectionString() As String 
		Get
			Return _ConnectionString
		End Get
		Set
			_ConnectionString = Value
		End Set
	End Property

	''' <summary>
	''' Audit field for the user who created the record. Unlike the id, branch and connection
	''' columns, it is marked AllowDbNull True, so Nothing is a valid stored value.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType := Data.DbType.Int32, ColumnDescription:= "Holds the user id who entered the record.", ColumnName := "CreatedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer) 
		Get
			Return _CreatedBy
		End Get
		Set
			_CreatedBy = Value
		End Set
	End Property

	Private _CreatedOn As System.Nullable(Of DateTime)
	''' <summary>
	''' NumericPrecision 23 and NumericScale 3 are the attribute values given for a datetime column,
	''' with SqlDateTime as its provider-specific type.
	''' </summary>
	<AdDbColumnInfo(DbType := Data.DbType.DateTime, ColumnDescription:= "Holds the date on which record created.", ColumnName := "CreatedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set
			_CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' Holds the last user to modify the record. Both the field and the column allow nulls, so a
	''' record that was never edited can keep Nothing here.
	''' </summary>
	Private _LastModifyBy As System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType := Data.DbType.Int32, ColumnDescription:= "", ColumnName := "LastModifyBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
	Public Overridable Property LastModifyBy() As System.Nullable(Of Integer) 
		Get
			Return _LastModifyBy
		End Get
		Set
			_LastModifyBy = Value
		End Set
	End Property

	''' <summary>
	''' This is paired with LastModifyBy, but neither setter updates the other. Callers must set
	''' both when they record a change.
	''' </summary>
	Private _LastModifyOn As System.Nullable(Of DateTime)
	<AdDbColumnInfo(DbType := Data.DbType.DateTime, ColumnDescription:= "", ColumnName := "LastModifyOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property LastModifyOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifyOn
		End Get
		Set
			_LastModifyOn = Value
		End Set
	End Property

	''' <summary>
	''' Unlike the other two string columns, which are varchar and non-nullable, this one is
	''' nvarchar with size 128 and AllowDbNull True, so an unset path is allowed.
	''' </summary>
	Private _DefaultBackupPath As String 
	<AdDbColumnInfo(DbType := Data.DbType.String, ColumnDescription:= "", ColumnName := "DefaultBackupPath", ColumnOrdinal:= 0, ColumnSize:= 128, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:=False , IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "nvarchar")> _
	Public Overridable Property DefaultBackupPath() As String 
		Get
			Return _DefaultBackupPath
		End Get
		Set
			_DefaultBackupPath = Value
		End Set
	End Property

	#End Region


End Class

End Namespace
