' Holds one column-heading record as nine values, each exposed through a plain read-write property
' over a private backing field. Every property carries an AdDbColumnInfoAttribute that records how
' it maps to a database column: column name, DbType, size, nullability, key and identity flags,
' and the SQL type name. The class has no logic beyond storing values. It can be filled field by
' field through the setters after the empty constructor, or all at once through the nine-argument
' constructor. Every property is Overridable, so a derived class can intercept any read or write.
Namespace Model
Public Class p_ColHeading
    ''' <summary>
    ''' Value types are wrapped in Nullable so that a field can stay Nothing until assigned, which
    ''' is the state an instance from the empty constructor has for all nine fields.
    ''' </summary>
    Private _ColHeadingId As Nullable(Of Int32)
    Private _AnnexId As Nullable(Of Int32)
    Private _Name As String
    Private _SeqNo As Nullable(Of Int32)
    Private _Remarks As String
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves every backing field Nothing, so a caller can assign only the properties it needs.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies each argument into its backing field without checks. A Nothing argument leaves that
    ''' field unset, even for columns whose attribute says AllowDbNull:=False, such as AnnexId, Name
    ''' and SeqNo.
    ''' </summary>
    Public Sub New(ByVal colheadingid As Nullable(Of Int32), ByVal annexid As Nullable(Of Int32), ByVal name As String, ByVal seqno As Nullable(Of Int32), ByVal remarks As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        Me._ColHeadingId = colheadingid
        Me._AnnexId = annexid
        Me._Name = name
        Me._SeqNo = seqno
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' The metadata marks this column as identity, auto-increment, primary key and read-only, so
    ''' the database is the source of this value. The setter itself still accepts any value,
    ''' including Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ColHeadingId() As Nullable(Of Int32)
        Get
            ' Returns the backing field directly. Reads and writes in this and every other
            ' property have no side effects, validation or change tracking.
            Return Me._ColHeadingId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._ColHeadingId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata marks AnnexId as a foreign key to the AnnexId column of p_Annex, with
    ''' AllowDbNull:=False. The Nullable property can still hold Nothing, and nothing here checks
    ''' that the referenced annex exists.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AnnexId() As Nullable(Of Int32)
        Get
            Return Me._AnnexId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._AnnexId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata maps Name to a varchar column of size 100 that does not allow nulls. The setter
    ''' stores a string of any length, or Nothing, unchanged, so the 100 limit is not checked in
    ''' this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=&HFF, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata marks SeqNo as a required int column with IsUnique:=False. The class keeps no
    ''' ordering or uniqueness among SeqNo values of different instances.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SeqNo() As Nullable(Of Int32)
        Get
            Return Me._SeqNo
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._SeqNo = value
        End Set
    End Property

    ''' <summary>
    ''' Remarks is the only string column whose metadata has AllowDbNull:=True, with size 255, so
    ''' Nothing is a permitted stored value here, unlike Name.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=&HFF, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set(ByVal value As String)
            Me._Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' The four audit properties (CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn) are all
    ''' marked nullable in the metadata. This class never fills them itself, so they hold only what
    ''' a caller assigns.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn is the only property whose metadata has HasDefaultValue:=True. It maps to a
    ''' datetime column with DbType DateTime, precision 23 and scale 3.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy uses the same int mapping as CreatedBy, and no link between the two user
    ''' fields is kept here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=&HFF, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedOn has the same datetime mapping as CreatedOn except that HasDefaultValue is
    ''' False. Nothing in this class keeps it later than or equal to CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
