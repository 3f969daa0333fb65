' Holds one database record as a plain object with no behaviour of its own. Each column is a
' Nullable backing field exposed through an Overridable property, and the AdDbColumnInfo attribute
' on that property records the column name, database type, size, nullability, key flags and any
' foreign-key target. Two parallel sets of references point at the same four tables (p_ColHeading,
' p_SchemeContributor, p_CoefficientItem, p_PeriodicCol): a plain set and a Link set. Values enter
' through the thirteen-argument constructor or the setters and leave through the getters, so any
' checking against the attribute metadata is left to the code that reads those attributes.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived type can replace any accessor. The constructor
''' writes the backing fields directly, so such overrides do not run while an instance is being
''' built.
''' </summary>
Public Class p_AnnexDataLink


    ''' <summary>
    ''' This is Nullable even though the column disallows NULL. An unsaved instance can therefore
    ''' carry Nothing here until the identity value is known.
    ''' </summary>
    Private _AnnexDataLinkId As Nullable(Of Int32)
    ''' <summary>
    ''' Marked identity, auto-increment, primary key and read-only. Code that honours these flags
    ''' should let the database generate this value rather than send it on insert.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AnnexDataLinkId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataType:=GetType(Int32), IsPrimaryKey:=True, IsReadOnly:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AnnexDataLinkId() As Nullable(Of Int32)
        Get
            Return _AnnexDataLinkId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AnnexDataLinkId = Value
        End Set
    End Property

    ''' <summary>
    ''' A Nothing value stands for a NULL column, since the attribute below allows DBNull.
    ''' </summary>
    Private _ColHeadingId As Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to ColHeadingId in p_ColHeading. It pairs with LinkColHeadingId, which targets
    ''' the same table and column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ColHeadingId() As Nullable(Of Int32)
        Get
            Return _ColHeadingId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _ColHeadingId = Value
        End Set
    End Property

    ''' <summary>
    ''' A Nothing value stands for a NULL column, since this column allows DBNull.
    ''' </summary>
    Private _SchemeContributorId As Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to SchemeContributorId in p_SchemeContributor. It pairs with
    ''' LinkSchemeContributorId, which targets the same table and column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SchemeContributorId() As Nullable(Of Int32)
        Get
            Return _SchemeContributorId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _SchemeContributorId = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the only foreign key whose attribute sets AllowDBNull to False. The field is still
    ''' Nullable, so a Nothing value is not caught here and only fails where the metadata or the
    ''' database is enforced.
    ''' </summary>
    Private _CoefficientItemId As Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to CoefficientItemId in p_CoefficientItem. It pairs with LinkCoefficientItemId.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CoefficientItemId() As Nullable(Of Int32)
        Get
            Return _CoefficientItemId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CoefficientItemId = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the Link counterpart of ColHeadingId and is optional. Its column name differs from
    ''' the referenced column, which is why FkColumnName is given as ColHeadingId.
    ''' </summary>
    Private _LinkColHeadingId As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LinkColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LinkColHeadingId() As Nullable(Of Int32)
        Get
            Return _LinkColHeadingId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LinkColHeadingId = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the Link counterpart of SchemeContributorId and is optional. Its attribute maps it
    ''' to SchemeContributorId in p_SchemeContributor.
    ''' </summary>
    Private _LinkSchemeContributorId As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LinkSchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LinkSchemeContributorId() As Nullable(Of Int32)
        Get
            Return _LinkSchemeContributorId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LinkSchemeContributorId = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the Link counterpart of CoefficientItemId. Unlike CoefficientItemId, this column
    ''' allows NULL.
    ''' </summary>
    Private _LinkCoefficientItemId As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LinkCoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LinkCoefficientItemId() As Nullable(Of Int32)
        Get
            Return _LinkCoefficientItemId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LinkCoefficientItemId = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit column holding an Int32 with no foreign key declared. Nothing in this class fills it
    ''' automatically; the caller must set it.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit timestamp mapped to a SQL datetime column. The class does not set it, so a new
    ''' instance leaves it Nothing unless a caller supplies it.
    ''' </summary>
    Private _CreatedOn As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), IsPrimaryKey:=False, IsReadOnly:=False, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit column holding an Int32 for the last modifier, with no foreign key declared. Like
    ''' CreatedBy, the caller must assign it.
    ''' </summary>
    Private _LastModifiedBy As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The field, property and ColumnName all spell it LasModifiedOn. Renaming any one of them
    ''' alone would break the match between the property and its mapped column.
    ''' </summary>
    Private _LasModifiedOn As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LasModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), IsPrimaryKey:=False, IsReadOnly:=False, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LasModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LasModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LasModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional foreign key to PeriodicColId in p_PeriodicCol. It pairs with LinkPeriodicColId
    ''' below.
    ''' </summary>
    Private _PeriodicColId As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="PeriodicColId", FkTableName:="p_PeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PeriodicColId() As Nullable(Of Int32)
        Get
            Return _PeriodicColId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _PeriodicColId = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the Link counterpart of PeriodicColId and is optional. Both declare the same
    ''' FkTableName and FkColumnName.
    ''' </summary>
    Private _LinkPeriodicColId As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LinkPeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDBNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="PeriodicColId", FkTableName:="p_PeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LinkPeriodicColId() As Nullable(Of Int32)
        Get
            Return _LinkPeriodicColId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LinkPeriodicColId = Value
        End Set
    End Property


    ''' <summary>
    ''' Leaves every field as Nothing, so HasValue is False on all thirteen properties. This suits
    ''' code that builds an instance first and then fills it through the setters.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Takes one argument per column, in the same order as the properties are declared.
    ''' PeriodicColId and LinkPeriodicColId come last, after the audit columns.
    ''' </summary>
    Public Sub New(ByVal annexdatalinkid As Nullable(Of Int32), ByVal colheadingid As Nullable(Of Int32), ByVal schemecontributorid As Nullable(Of Int32), ByVal coefficientitemid As Nullable(Of Int32), ByVal linkcolheadingid As Nullable(Of Int32), ByVal linkschemecontributorid As Nullable(Of Int32), ByVal linkcoefficientitemid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lasmodifiedon As Nullable(Of DateTime), ByVal periodiccolid As Nullable(Of Int32), ByVal linkperiodiccolid As Nullable(Of Int32))
        ' Assigning the backing fields directly skips the property setters. Logic added to a
        ' setter, or an override of it, is therefore not applied to values passed in here.
        Me._AnnexDataLinkId = annexdatalinkid
        Me._ColHeadingId = colheadingid
        Me._SchemeContributorId = schemecontributorid
        Me._CoefficientItemId = coefficientitemid
        Me._LinkColHeadingId = linkcolheadingid
        Me._LinkSchemeContributorId = linkschemecontributorid
        Me._LinkCoefficientItemId = linkcoefficientitemid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LasModifiedOn = lasmodifiedon
        ' The periodic-column pair is assigned last, matching its position at the end of the
        ' parameter list.
        Me._PeriodicColId = periodiccolid
        Me._LinkPeriodicColId = linkperiodiccolid
    End Sub

End Class
End Namespace
