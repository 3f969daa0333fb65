' Holds one row of a code table as a plain data object, with one private field and one property
' per column. The fields are set either all at once by the full constructor or one at a time
' through the property setters. Each property carries an AdDbColumnInfo attribute giving the
' column name, database type, size and nullability. Nothing in the class reads that metadata or
' checks values against it: getters return the stored field and setters store whatever they are
' given.
Imports System.Data.SqlTypes
Imports Pelravia.Bank.Enum

Namespace Model
   ''' <summary>
   ''' Every property is Overridable, so a subclass can change how a column value is got or set. No
   ''' property validates, converts or raises change notifications, so any checking has to happen in
   ''' the caller.
   ''' </summary>
   Public Class re_Code

      ''' <summary>
      ''' Nullable so a record that has not been saved yet can carry no id; the attribute below
      ''' marks this column as an identity value, so a new row has none until the database supplies
      ''' it.
      ''' </summary>
      Private _CodeId As Integer?
      Private _MainCode As String
      Private _SubCode As String
      Private _Description As String
      Private _Param1 As String
      Private _Param2 As String
      Private _CodeLogic As String
      ''' <summary>
      ''' Kept as a String, not a Boolean, to match the char column declared on its property; no
      ''' conversion to True or False happens in this class.
      ''' </summary>
      Private _IsActive As String
      ''' <summary>
      ''' The audit fields are nullable value types, so an unset user id or timestamp is Nothing
      ''' rather than zero or DateTime.MinValue.
      ''' </summary>
      Private _CreatedBy As Integer?
      Private _CreatedOn As DateTime?
      Private _LastModifiedBy As Integer?
      Private _LastModifiedOn As DateTime?

      ''' <summary>
      ''' Leaves every field Nothing; the caller then fills the properties one at a time.
      ''' </summary>
      Public Sub New()
      End Sub 'New

      ''' <summary>
      ''' Assigns each argument to its field in declaration order. Seven of the parameters are
      ''' Strings and two are Integer?, so swapping two of them, for example maincode and subcode,
      ''' still compiles and silently stores values in the wrong columns.
      ''' </summary>
      Public Sub New(ByVal codeid As Integer?, ByVal maincode As String, ByVal subcode As String, ByVal description As String, ByVal param1 As String, ByVal param2 As String, ByVal codelogic As String, ByVal isactive As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, _
       ByVal lastmodifiedon As DateTime?)

         _CodeId = codeid
         _MainCode = maincode
         _SubCode = subcode
         _Description = description
         _Param1 = param1
         _Param2 = param2
         _CodeLogic = codelogic
         _IsActive = isactive
         _CreatedBy = createdby
         _CreatedOn = createdon
         _LastModifiedBy = lastmodifiedby
         _LastModifiedOn = lastmodifiedon
      End Sub 'New



      ''' <summary>
      ''' Marks CodeId as the identity, auto-increment primary key and flags it read-only and
      ''' non-null. These flags are metadata only: the property still has a public setter, and
      ''' nothing here stops it from being Nothing.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CodeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := True, _
       HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
      Public Overridable Property CodeId() As Integer?
         Get
            Return _CodeId
         End Get
         Set(ByVal Value As Integer?)
            _CodeId = Value
         End Set
      End Property

      ''' <summary>
      ''' MainCode is the only string column with AllowDbNull set to False. The setter still accepts
      ''' Nothing, and it does not trim a value longer than the declared size of 50.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "MainCode", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, _
       HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
      Public Overridable Property MainCode() As String
         Get
            Return _MainCode
         End Get
         Set(ByVal Value As String)
            _MainCode = Value
         End Set
      End Property

      ''' <summary>
      ''' Same shape as MainCode except that the column allows nulls, so Nothing is a valid stored
      ''' value here.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "SubCode", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, _
       HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
      Public Overridable Property SubCode() As String
         Get
            Return _SubCode
         End Get
         Set(ByVal Value As String)
            _SubCode = Value
         End Set
      End Property

      ''' <summary>
      ''' Declared size is 100, twice that of the code columns; longer text is stored in the field
      ''' unchanged.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "Description", ColumnOrdinal := 0, ColumnSize := 100, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, _
       HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
      Public Overridable Property Description() As String
         Get
            Return _Description
         End Get
         Set(ByVal Value As String)
            _Description = Value
         End Set
      End Property

      ''' <summary>
      ''' Param1, Param2 and CodeLogic share the same declaration: nullable varchar with size 500.
      ''' They differ only in column name.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "Param1", ColumnOrdinal := 0, ColumnSize := 500, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
      Public Overridable Property Param1() As String
         Get
            Return _Param1
         End Get
         Set(ByVal Value As String)
            _Param1 = Value
         End Set
      End Property

      ''' <summary>
      ''' Same metadata as Param1 apart from the column name; no relation between the two parameters
      ''' is enforced here.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "Param2", ColumnOrdinal := 0, ColumnSize := 500, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
      Public Overridable Property Param2() As String
         Get
            Return _Param2
         End Get
         Set(ByVal Value As String)
            _Param2 = Value
         End Set
      End Property

      ''' <summary>
      ''' Stored as raw text like the two parameter columns; this class never interprets or runs its
      ''' contents.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "CodeLogic", ColumnOrdinal := 0, ColumnSize := 500, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "varchar")> _
      Public Overridable Property CodeLogic() As String
         Get
            Return _CodeLogic
         End Get
         Set(ByVal Value As String)
            _CodeLogic = Value
         End Set
      End Property


      ''' <summary>
      ''' The core type here is char, not varchar, with size 10. A fixed-width SQL char column pads
      ''' shorter values with trailing spaces, so a value read back may not equal the string that
      ''' was written unless it is trimmed.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "IsActive", ColumnOrdinal := 0, ColumnSize := 10, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlString), CoreDbType := "char")> _
      Public Overridable Property IsActive() As String
         Get
            Return _IsActive
         End Get
         Set(ByVal Value As String)
            _IsActive = Value
         End Set
      End Property

      ''' <summary>
      ''' Declared as a nullable int column; Nothing in the property stands for a database null
      ''' rather than user id zero.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
      Public Overridable Property CreatedBy() As Integer?
         Get
            Return _CreatedBy
         End Get
         Set(ByVal Value As Integer?)
            _CreatedBy = Value
         End Set
      End Property

      ''' <summary>
      ''' Nullable datetime column backed by SqlDateTime as the provider type. SqlDateTime cannot
      ''' hold dates before 1753, while a .NET DateTime can, so very early values set here would not
      ''' fit the column.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
      Public Overridable Property CreatedOn() As DateTime?
         Get
            Return _CreatedOn
         End Get
         Set(ByVal Value As DateTime?)
            _CreatedOn = Value
         End Set
      End Property

      ''' <summary>
      ''' Mirrors CreatedBy for the most recent change; the class does not fill it when another
      ''' property changes.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
      Public Overridable Property LastModifiedBy() As Integer?
         Get
            Return _LastModifiedBy
         End Get
         Set(ByVal Value As Integer?)
            _LastModifiedBy = Value
         End Set
      End Property

      ''' <summary>
      ''' Like CreatedOn, this is a datetime column with SqlDateTime as its provider type. It is
      ''' only as current as the last explicit assignment.
      ''' </summary>
      <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, _
       DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
      Public Overridable Property LastModifiedOn() As DateTime?
         Get
            Return _LastModifiedOn
         End Get
         Set(ByVal Value As DateTime?)
            ' Stores the value as given. No setter in this class stamps LastModifiedOn or
            ' LastModifiedBy, so callers must set both themselves when they change a record.
            _LastModifiedOn = Value
         End Set
      End Property


   End Class 're_Code
End Namespace
