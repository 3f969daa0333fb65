' Holds one deal type record in memory as a plain data object that inherits from AdEntity. Each
' private field backs one Overridable property, and each property carries an
' AdDbColumnInfoAttribute giving its column name, SQL type, size, nullability and key flags.
' Values come in through the ten-argument constructor, which writes the fields directly, or
' through the property setters. The class itself computes and validates nothing. The column rules
' live only in the attributes: DealTypeId is the identity primary key, DealTypeName is a varchar
' of size 50, and CurrencyId is a nullable foreign key into g_Currency.
Imports Pelravia.Bank.Model


Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived type can intercept gets and sets. Code that
    ''' writes the underscore fields directly, as the full constructor does, goes around any such
    ''' override.
    ''' </summary>
    Public Class tr_DealType
    Inherits AdEntity

#Region " Variables "
    ''' <summary>
    ''' Each field starts as Nothing and stays Nothing until a constructor argument or a setter
    ''' assigns it. Only its matching property and the full constructor touch it.
    ''' </summary>
    Private _DealTypeId As Nullable(Of Integer)
    Private _DealTypeName As String
    Private _FateDays As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)
    Private _PassedBy As Nullable(Of Integer)
    Private _PassedOn As Nullable(Of Date)
    Private _CurrencyId As Nullable(Of Integer)
#End Region

#Region " Constructor "
        ''' <summary>
        ''' Leaves every field Nothing, so an entity made this way has no DealTypeId yet, the state
        ''' for a row whose identity value has not been generated.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Arguments are stored strictly by position. createdby, lastmodifiedby and passedby are
        ''' all Nullable(Of Integer), and the three date arguments also share one type, so swapping
        ''' two of them at a call site still compiles but puts the values in the wrong columns.
        ''' Overridden setters do not run here.
        ''' </summary>
        Public Sub New(dealtypeid As Nullable(Of Integer), dealtypename As String, fatedays As Nullable(Of Integer), createdby As Nullable(Of Integer), createdon As Nullable(Of Date), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of Date), passedby As Nullable(Of Integer), passedon As Nullable(Of Date), currencyid As Nullable(Of Integer))
            _DealTypeId = dealtypeid
            _DealTypeName = dealtypename
            _FateDays = fatedays
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _PassedBy = passedby
            _PassedOn = passedon
            _CurrencyId = currencyid
        End Sub
 #End Region

 #Region " Properties "

    ''' <summary>
    ''' The attribute declares an identity, auto-increment, read-only primary key, yet the setter
    ''' still stores any value. For a new row the key value is produced by the identity column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property DealTypeId() As Nullable(Of Integer)
      Get
        Return _DealTypeId
      End Get
      Set
        _DealTypeId = value
      End Set
    End Property

    ''' <summary>
    ''' The column is a non-nullable varchar of size 50. A name longer than 50 characters, or one
    ''' left as Nothing, does not fit the declared column. Because varchar is non-Unicode,
    ''' characters outside the database code page may not round-trip.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="DealTypeName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property DealTypeName() As String
      Get
        Return _DealTypeName
      End Get
      Set
        _DealTypeName = value
      End Set
    End Property

    ''' <summary>
    ''' The type is Nullable but the metadata has AllowDbNull False, so Nothing is only a valid
    ''' in-memory state. No range is checked, so zero or negative counts are stored as given.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="FateDays", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property FateDays() As Nullable(Of Integer)
      Get
        Return _FateDays
      End Get
      Set
        _FateDays = value
      End Set
    End Property

    ''' <summary>
    ''' CreatedBy through PassedOn form three By/On pairs of an Integer and a Date, each nullable in
    ''' both type and metadata. Nothing ties the two halves of a pair together, so one can be set
    ''' while the other stays Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
      Get
        Return _CreatedBy
      End Get
      Set
        _CreatedBy = value
      End Set
    End Property

    ''' <summary>
    ''' SQL datetime rounds times to steps of about 3 milliseconds, so a value read back can differ
    ''' from the one assigned. For example, a time ending in .004 seconds returns as .003.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of Date)
      Get
        Return _CreatedOn
      End Get
      Set
        _CreatedOn = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
      Get
        Return _LastModifiedBy
      End Get
      Set
        _LastModifiedBy = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
      Get
        Return _LastModifiedOn
      End Get
      Set
        _LastModifiedOn = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property PassedBy() As Nullable(Of Integer)
      Get
        Return _PassedBy
      End Get
      Set
        _PassedBy = value
      End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property PassedOn() As Nullable(Of Date)
      Get
        Return _PassedOn
      End Get
      Set
        _PassedOn = value
      End Set
    End Property

    ''' <summary>
    ''' The attribute names CurrencyId in g_Currency as the referenced column and allows nulls, so a
    ''' deal type may have no currency. A non-Nothing value must match an existing g_Currency row.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CurrencyId() As Nullable(Of Integer)
      Get
        Return _CurrencyId
      End Get
      Set
        _CurrencyId = value
      End Set
    End Property


 #End Region

    End Class


End Namespace
