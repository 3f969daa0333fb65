Imports System
Imports System.Data.SqlTypes

Namespace Model
''' <summary>
''' Carries the six values of a parameter-setting record as auto-implemented properties and does
''' nothing beyond storage. The parameterless constructor leaves every property Nothing, and the
''' other constructor assigns each argument to its property's backing field. Each property carries
''' column metadata for code that reads AdDbColumnInfo. ParameterSettingId is a nullable Integer
''' marked as a read-only, non-null identity primary key. MainCode and SubCode map to fixed-length
''' char columns of size 10, and Description, Param1 and Param2 map to varchar columns of size 50
''' that allow NULL. The properties are Overridable, so subclasses may replace their accessors.
''' </summary>
Public Class sh_ParameterSetting
  Sub New()
  End sub
  
  Sub New(ByVal parametersettingid As Integer?, ByVal maincode As String, ByVal subcode As String, ByVal description As String, ByVal param1 As String, ByVal param2 As String)
    _ParameterSettingId = parametersettingid
    _MainCode = maincode
    _SubCode = subcode
    _Description = description
    _Param1 = param1
    _Param2 = param2
  End Sub
  
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ParameterSettingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
  Overridable Property [ParameterSettingId]() As Integer? 
  
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="MainCode", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="char")>
  Overridable Property [MainCode]() As String
  
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="SubCode", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="char")>
  Overridable Property [SubCode]() As String
  
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
  Overridable Property [Description]() As String
  
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Param1", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
  Overridable Property [Param1]() As String
  
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Param2", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
  Overridable Property [Param2]() As String
  
End Class
End Namespace
