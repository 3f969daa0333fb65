Option Strict Off

Imports System
Imports System.Data

Namespace Model
''' <summary>
''' Plain data holder for one g_Relation row. Every column is a nullable field, so Nothing can mean
''' 'no value'. g_RelationDalc relies on this to send DBNull on insert and to skip columns on
''' update. The attributes only record column metadata; the class itself reads none of it.
''' </summary>
Public Class g_Relation
  ''' <summary>
  ''' Stays Nothing until the database assigns the identity; BuildList fills it from the RelationId
  ''' column.
  ''' </summary>
  Private _RelationId As Integer?
  ''' <summary>
  ''' A reference type, so it is not wrapped in Nullable; Nothing plays the same role as an empty
  ''' nullable field.
  ''' </summary>
  Private _Name As String
  Private _CreatedBy As Integer?
  Private _CreatedOn As Date?
  Private _LastModifiedBy As Integer?
  Private _LastModifiedOn As Date?
  Private _IsSysEntry As Boolean?

  ''' <summary>
  ''' Leaves every field Nothing. BuildList and ToListOfObjects start from this and then set
  ''' properties one at a time.
  ''' </summary>
  Public Sub New()

  End Sub

  ''' <summary>
  ''' Copies each argument straight into its field without checks, so any mix of Nothing values is
  ''' accepted.
  ''' </summary>
  Public Sub New(ByVal relationid As Integer?, ByVal name As String, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?, ByVal issysentry As Boolean?)
    _RelationId = relationid
    _Name = name
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
    _IsSysEntry = issysentry
  End Sub

  ''' <summary>
  ''' Marks the key as identity, auto-increment, primary and read-only. This matches Insert leaving
  ''' it out of the column list and reading it back through scope_identity().
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RelationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property RelationId() As Integer?
    Get
      Return _RelationId
    End Get
    Set(ByVal value As Integer?)
      _RelationId = value
    End Set
  End Property

  ''' <summary>
  ''' Declared as a 100-character varchar column that does not allow NULL.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Name() As String
    Get
      Return _Name
    End Get
    Set(ByVal value As String)
      _Name = value
    End Set
  End Property

  ''' <summary>
  ''' A nullable int column; in Update, Integer.MinValue here means write NULL instead of a value.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property CreatedBy() As Integer?
    Get
      Return _CreatedBy
    End Get
    Set(ByVal value As Integer?)
      _CreatedBy = value
    End Set
  End Property

  ''' <summary>
  ''' Declared as a nullable datetime with a default value. Both Insert and Update treat
  ''' DateTime.MinValue in this property as no value and store NULL.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property CreatedOn() As Date?
    Get
      Return _CreatedOn
    End Get
    Set(ByVal value As Date?)
      _CreatedOn = value
    End Set
  End Property

  ''' <summary>
  ''' Follows the same Integer.MinValue rule as CreatedBy.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property LastModifiedBy() As Integer?
    Get
      Return _LastModifiedBy
    End Get
    Set(ByVal value As Integer?)
      _LastModifiedBy = value
    End Set
  End Property

  ''' <summary>
  ''' Follows the same DateTime.MinValue rule as CreatedOn.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property LastModifiedOn() As Date?
    Get
      Return _LastModifiedOn
    End Get
    Set(ByVal value As Date?)
      _LastModifiedOn = value
    End Set
  End Property

  ''' <summary>
  ''' Maps to a bit column. Unlike the other nullable properties it has no marker value, so Update
  ''' can set it to True or False but never clear it.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsSysEntry", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
  Public Overridable Property IsSysEntry() As Boolean?
    Get
      Return _IsSysEntry
    End Get
    Set(ByVal value As Boolean?)
      _IsSysEntry = value
    End Set
  End Property

End Class
End Namespace
