' Holds one row of the AnnexDataLinkModify data as a plain in-memory object with no behaviour of
' its own. Each of the thirteen nullable fields is exposed through an Overridable property, and
' each property carries an AdDbColumnInfoAttribute giving its column name, database type, size,
' nullability and key or foreign-key details. The columns come in pairs: a base id and a matching
' Link id, where both point at the same lookup table (p_ColHeading, p_SchemeContributor,
' p_CoefficientItem or p_PeriodicCol). An object can be built empty and filled through the
' setters, or filled all at once by the positional constructor.
#Region " Namespace Reference "

Imports System
Imports AdDataAccessComponent

#End Region


Namespace Model

    ''' <summary>
    ''' Every property reads and writes only its own backing field, so no property depends on
    ''' another and they can be set in any order.
    ''' </summary>
    Public Class p_AnnexDataLinkModify
#Region " Private Memeber Of p_AnnexDataLinkModify "
        ''' <summary>
        ''' Backing fields are Nullable so a missing database value can be held as Nothing (HasValue
        ''' False) rather than forced to 0 or a default date.
        ''' </summary>
        Private _AnnexDataLinkId As System.Nullable(Of Integer)
        Private _ColHeadingId As System.Nullable(Of Integer)
        Private _SchemeContributorId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The attribute on CoefficientItemId marks it AllowDbNull False, but this field is
        ''' Nullable like the rest and nothing here rejects Nothing.
        ''' </summary>
        Private _CoefficientItemId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The Link fields mirror the base fields one for one; each Link id refers to the same
        ''' lookup table as its base partner.
        ''' </summary>
        Private _LinkColHeadingId As System.Nullable(Of Integer)
        Private _LinkSchemeContributorId As System.Nullable(Of Integer)
        Private _LinkCoefficientItemId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The four audit fields hold who created and last changed the row and when; no code in
        ''' this class fills them in.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' The name LasModifiedOn is kept as it stands, matching the ColumnName in its attribute
        ''' and the constructor parameter lasmodifiedon.
        ''' </summary>
        Private _LasModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' PeriodicColId and LinkPeriodicColId come after the audit fields, so they are also the
        ''' last two constructor arguments.
        ''' </summary>
        Private _PeriodicColId As System.Nullable(Of Integer)
        Private _LinkPeriodicColId As System.Nullable(Of Integer)
#End Region

#Region " Constructor "
        ''' <summary>
        ''' Leaves every field as Nothing, so each property reports HasValue False until it is set.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Arguments are positional and follow the field declaration order. Eleven of them are
        ''' Nullable(Of Integer), so swapping two integer ids, such as colheadingid and
        ''' linkcolheadingid, still compiles and silently stores the wrong link. A swap involving
        ''' the two DateTime arguments would be caught by the compiler.
        ''' </summary>
        Public Sub New(ByVal annexdatalinkid As System.Nullable(Of Integer), ByVal colheadingid As System.Nullable(Of Integer), ByVal schemecontributorid As System.Nullable(Of Integer), ByVal coefficientitemid As System.Nullable(Of Integer), ByVal linkcolheadingid As System.Nullable(Of Integer), ByVal linkschemecontributorid As System.Nullable(Of Integer), ByVal linkcoefficientitemid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lasmodifiedon As System.Nullable(Of DateTime), ByVal periodiccolid As System.Nullable(Of Integer), ByVal linkperiodiccolid As System.Nullable(Of Integer))
            ' Each argument is copied into its field without checks, so Nothing arguments leave
            ' the matching properties empty.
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
            Me._PeriodicColId = periodiccolid
            Me._LinkPeriodicColId = linkperiodiccolid
        End Sub
#End Region

#Region " Public Property Of p_AnnexDataLinkModify "

        ''' <summary>
        ''' AnnexDataLinkId is the primary key and an identity, auto-increment, read-only column.
        ''' The database is marked to assign its value, so it is normally still Nothing before the
        ''' row is saved. ColumnSize 4 is the byte size of an Int32, and NumericPrecision 10 is the
        ''' digit count of its largest value, 2147483647.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexDataLinkId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AnnexDataLinkId() As System.Nullable(Of Integer)
            Get
                Return Me._AnnexDataLinkId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' The setter stores any value, even though the attribute marks the column
                ' IsReadOnly True.
                Me._AnnexDataLinkId = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to ColHeadingId in p_ColHeading; AllowDbNull True, so Nothing is a valid
        ''' stored value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ColHeadingId() As System.Nullable(Of Integer)
            Get
                Return Me._ColHeadingId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._ColHeadingId = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to SchemeContributorId in p_SchemeContributor; nullable in the database.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property SchemeContributorId() As System.Nullable(Of Integer)
            Get
                Return Me._SchemeContributorId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._SchemeContributorId = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to CoefficientItemId in p_CoefficientItem. This is the only non-key column
        ''' here whose attribute says AllowDbNull False, so a row meant for the database needs a
        ''' value here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CoefficientItemId() As System.Nullable(Of Integer)
            Get
                Return Me._CoefficientItemId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._CoefficientItemId = Value
            End Set
        End Property

        ''' <summary>
        ''' Link partner of ColHeadingId. The column name differs (LinkColHeadingId), but
        ''' FkColumnName and FkTableName point at the same ColHeadingId in p_ColHeading.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LinkColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LinkColHeadingId() As System.Nullable(Of Integer)
            Get
                Return Me._LinkColHeadingId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LinkColHeadingId = Value
            End Set
        End Property

        ''' <summary>
        ''' Link partner of SchemeContributorId; it references SchemeContributorId in
        ''' p_SchemeContributor under its own column name.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LinkSchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LinkSchemeContributorId() As System.Nullable(Of Integer)
            Get
                Return Me._LinkSchemeContributorId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LinkSchemeContributorId = Value
            End Set
        End Property

        ''' <summary>
        ''' Link partner of CoefficientItemId. Unlike its base partner, this column allows nulls, so
        ''' a row may hold a base coefficient item with no linked one.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LinkCoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LinkCoefficientItemId() As System.Nullable(Of Integer)
            Get
                Return Me._LinkCoefficientItemId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LinkCoefficientItemId = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit column for the creating user's id; it is not a foreign key, so the attribute names
        ''' no table for it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' DateTime column: ColumnSize 8 and precision 23 with scale 3 describe a SQL datetime,
        ''' which stores time to milliseconds. The provider type is SqlDateTime, which has a
        ''' narrower date range than DateTime, so very early DateTime values may not fit the column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit column for the id of the last user who changed the row; the attribute sets no
        ''' foreign key.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Last-change time, described the same way as CreatedOn (datetime, 8 bytes, scale 3).
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LasModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LasModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LasModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._LasModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to PeriodicColId in p_PeriodicCol; nullable in the database.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="PeriodicColId", FkTableName:="p_PeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PeriodicColId() As System.Nullable(Of Integer)
            Get
                Return Me._PeriodicColId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._PeriodicColId = Value
            End Set
        End Property

        ''' <summary>
        ''' Link partner of PeriodicColId, pointing at the same p_PeriodicCol column. As with the
        ''' other pairs, the base id and the Link id are set separately and nothing here checks that
        ''' they are consistent.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LinkPeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="PeriodicColId", FkTableName:="p_PeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LinkPeriodicColId() As System.Nullable(Of Integer)
            Get
                Return Me._LinkPeriodicColId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' The stored value is returned unchanged by the getter, so a subclass that
                ' overrides one accessor should override both to stay consistent.
                Me._LinkPeriodicColId = Value
            End Set
        End Property
#End Region

    End Class

End Namespace
