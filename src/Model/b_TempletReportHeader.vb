' Holds one row of the b_TempletReportHeader table in memory as a plain data object with no logic
' of its own. Each public property wraps a private field, and its AdDbColumnInfo attribute records
' the matching column's database metadata: type, size, nullability, key and foreign-key flags. The
' full constructor fills every field at once, while the empty constructor leaves every value
' Nothing for the caller to set through the properties. Properties are Overridable, so a subclass
' can change how any value is read or stored.
Imports AdDataAccessComponent

Namespace Model
Public Class b_TempletReportHeader

#Region "Constructors"
  Public Sub New()
  End Sub
  ''' <summary>
  ''' Copies each argument into its backing field exactly as given, with no validation. A header can
  ''' therefore be built with a Nothing name or an out-of-range Allign value, even though the column
  ''' attributes mark those columns as non-nullable.
  ''' </summary>
  Public Sub New(byval templetreportheaderid as Nullable(Of Int32), byval headername as string, byval templetreportid as Nullable(Of Int32), byval printorder as Nullable(Of Int32), byval allign as Nullable(Of Int32), byval createdby as Nullable(Of Int32), byval createdon as Nullable(Of DateTime), byval lastmodifiedby as Nullable(Of Int32), byval lastmodifiedon as Nullable(Of DateTime))
    _TempletReportHeaderId = templetreportheaderid
    _HeaderName = headername
    _TempletReportId = templetreportid
    _PrintOrder = printorder
    _Allign = allign
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
  End Sub
#End Region 


#Region "DataProperties"
#Region "Private Variables"
  ''' <summary>
  ''' Backing fields for the properties below. They are nullable so that an object from the empty
  ''' constructor can tell "never set" (HasValue False) apart from a real value such as 0.
  ''' </summary>
  private _TempletReportHeaderId as Nullable(Of Int32)
  private _HeaderName as String
  private _TempletReportId as Nullable(Of Int32)
  private _PrintOrder as Nullable(Of Int32)
  private _Allign as Nullable(Of Int32)
  private _CreatedBy as Nullable(Of Int32)
  private _CreatedOn as Nullable(Of DateTime)
  private _LastModifiedBy as Nullable(Of Int32)
  private _LastModifiedOn as Nullable(Of DateTime)

#End Region 

#Region "Public Properties"

''' <summary>
''' Marked as the identity, auto-increment, read-only primary key, so the database generates this
''' value. It stays Nothing on a header built with the empty constructor, and the property still has
''' a public setter.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportHeaderId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property TempletReportHeaderId() as Nullable(Of Int32)
  Get
    Return _TempletReportHeaderId
  End Get
  Set (value as Nullable(Of Int32))
    _TempletReportHeaderId = value
  End Set
End Property

''' <summary>
''' The column is varchar of size 500 and does not allow nulls. The setter enforces neither rule: a
''' longer string or Nothing is stored here unchanged.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="HeaderName", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property HeaderName() as String
  Get
    Return _HeaderName
  End Get
  Set (value as String)
    _HeaderName = value
  End Set
End Property

''' <summary>
''' Foreign key to the TempletReportId column of the b_TempletReport table, which ties each header
''' to the report it belongs to. Several headers can carry the same value, since the attribute does
''' not mark the column unique.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TempletReportId", FkTableName:="b_TempletReport", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property TempletReportId() as Nullable(Of Int32)
  Get
    Return _TempletReportId
  End Get
  Set (value as Nullable(Of Int32))
    _TempletReportId = value
  End Set
End Property

''' <summary>
''' Non-nullable integer column. No range or uniqueness check is made here, so two headers of the
''' same report may hold the same PrintOrder.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PrintOrder", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property PrintOrder() as Nullable(Of Int32)
  Get
    Return _PrintOrder
  End Get
  Set (value as Nullable(Of Int32))
    _PrintOrder = value
  End Set
End Property

''' <summary>
''' The column description maps 0 to Left, 1 to Center and 2 to Right, with a database default of 0.
''' The property accepts any Int32: setting 3 stores 3. The default of 0 is not applied by this
''' class, so after the empty constructor the value is Nothing, not 0.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="0-Left 1-Center 2-Right", ColumnName:="Allign", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property Allign() as Nullable(Of Int32)
  Get
    Return _Allign
  End Get
  Set (value as Nullable(Of Int32))
    _Allign = value
  End Set
End Property

''' <summary>
''' From here down, the audit columns allow nulls (AllowDbNull True). This differs from the four
''' columns above, so leaving these values as Nothing matches the column rules.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() as Nullable(Of Int32)
  Get
    Return _CreatedBy
  End Get
  Set (value as Nullable(Of Int32))
    _CreatedBy = value
  End Set
End Property

''' <summary>
''' Mapped to a SQL datetime with precision 23 and scale 3. Any time part stored here is kept only
''' to that column's fractional precision once it reaches the database.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() as Nullable(Of DateTime)
  Get
    Return _CreatedOn
  End Get
  Set (value as Nullable(Of DateTime))
    _CreatedOn = value
  End Set
End Property

''' <summary>
''' Same shape as CreatedBy: a nullable integer with no foreign-key link declared, so nothing here
''' checks that it refers to an existing record.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() as Nullable(Of Int32)
  Get
    Return _LastModifiedBy
  End Get
  Set (value as Nullable(Of Int32))
    _LastModifiedBy = value
  End Set
End Property

''' <summary>
''' Nullable datetime like CreatedOn. Nothing in this class updates it automatically when other
''' properties change, so whoever changes the header must set it explicitly if it should track the
''' edit.
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() as Nullable(Of DateTime)
  Get
    Return _LastModifiedOn
  End Get
  Set (value as Nullable(Of DateTime))
    _LastModifiedOn = value
  End Set
End Property


#End Region  
#End Region


End Class
End Namespace
