Namespace Model
  ''' <summary>
  ''' Holds one h_Qualification row. The data-access methods treat Nothing in any property as "no
  ''' value": NULL on insert, and "leave unchanged" on update.
  ''' </summary>
  Public Class h_Qualification

    ''' <summary>
    ''' Stays Nothing until a caller sets it or a row is loaded. Insert does not fill it in; the new
    ''' key comes back through Insert's ByRef argument instead.
    ''' </summary>
    Private _QualificationId As Nullable(Of Int32)
    ''' <summary>
    ''' The attribute arguments mark this column as the identity primary key, and Insert leaves it
    ''' out of its column list.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="QualificationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property QualificationId() As Nullable(Of Int32)
      Get
        Return _QualificationId
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        _QualificationId = Value
      End Set
    End Property

    ''' <summary>
    ''' Stays Nothing when the loaded column is NULL. Update skips it when it is Nothing, so Update
    ''' cannot clear this column.
    ''' </summary>
    Private _QualificationDesc As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="QualificationDesc", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property QualificationDesc() As String
      Get
        Return _QualificationDesc
      End Get
      Set(ByVal Value As String)
        _QualificationDesc = Value
      End Set
    End Property

    ''' <summary>
    ''' On update, Int32.MinValue here means "store NULL", while Nothing means "leave the column
    ''' out".
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property CreatedBy() As Nullable(Of Int32)
      Get
        Return _CreatedBy
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        _CreatedBy = Value
      End Set
    End Property

    ''' <summary>
    ''' Kept as text rather than a date. The attribute records a char column of size 10, and the
    ''' data-access methods bind it as DbType.String.
    ''' </summary>
    Private _CreatedOn As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:="etdate(", IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
  Public Overridable Property CreatedOn() As String
      Get
        Return _CreatedOn
      End Get
      Set(ByVal Value As String)
        _CreatedOn = Value
      End Set
    End Property

    ''' <summary>
    ''' Uses the same convention as CreatedBy: on update, Int32.MinValue stores NULL and Nothing
    ''' leaves the column out.
    ''' </summary>
    Private _LastModifiedBy As Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
      Get
        Return _LastModifiedBy
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        _LastModifiedBy = Value
      End Set
    End Property

    ''' <summary>
    ''' Both Insert and Update store DateTime.MinValue in this property as NULL.
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
      Get
        Return _LastModifiedOn
      End Get
      Set(ByVal Value As Nullable(Of DateTime))
        _LastModifiedOn = Value
      End Set
    End Property

    ''' <summary>
    ''' BuildList and ToListOfObjects need this parameterless constructor, because they create an
    ''' instance first and then set its properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assigns the backing fields directly and skips the Overridable setters, so a setter override
    ''' in a subclass does not run here.
    ''' </summary>
    Public Sub New(ByVal qualificationid As Nullable(Of Int32), ByVal qualificationdesc As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As String, ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
      _QualificationId = qualificationid
      _QualificationDesc = qualificationdesc
      _CreatedBy = createdby
      _CreatedOn = createdon
      _LastModifiedBy = lastmodifiedby
      _LastModifiedOn = lastmodifiedon
    End Sub

  End Class
End Namespace
