' Holds one RD provision row in memory with twelve backing fields: the eight provision values plus
' who created and last modified the row and when. Two constructors fill the fields, and twelve
' Overridable properties read and write them unchanged, each tagged with an
' AdDbColumnInfoAttribute giving column name, SQL type, size, key and nullability. The provision
' columns carry the same metadata as x_RDProvision, and all four audit columns are nullable and
' are neither keys nor foreign keys. No member reads the clock or the current user, so audit
' values are whatever the caller assigns.
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Framework.Component
Imports Pelravia.Framework.Service
Imports Pelravia.Framework.Component.AdDbCommand


Namespace Model


    ''' <summary>
    ''' Every property is Overridable and the class is not NotInheritable, so a subclass may
    ''' intercept any get or set; this class itself adds no behaviour beyond storage.
    ''' </summary>
    Public Class x_RDProvision_Reconsidered

#Region "Instance Variables"

        ''' <summary>
        ''' All twelve fields start as Nothing; the eight provision fields keep the same types as in
        ''' x_RDProvision.
        ''' </summary>
        Private _RdProvisionId As Nullable(Of Integer)
        Private _AccountHeadId As Nullable(Of Integer)
        Private _AccountId As Nullable(Of Integer)
        Private _Interest As Nullable(Of Decimal)
        Private _ToDate As Nullable(Of DateTime)
        Private _PostInterest As Nullable(Of Boolean)
        Private _Posted As Nullable(Of Boolean)
        Private _PostingType As String
        ''' <summary>
        ''' CreatedBy and LastModifiedBy are plain Integer? ids. Their metadata names no foreign-key
        ''' table, so nothing in this type links them to any user record.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' CreatedOn and LastModifiedOn are stored exactly as given; nothing sets or compares them,
        ''' so LastModifiedOn earlier than CreatedOn is not rejected here.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field Nothing; callers then assign values property by property, including
        ''' the audit ones if they are wanted.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Assigns the twelve arguments to their fields in declaration order with no checks.
        ''' Several neighbours share a type (three Integer? at the start, two Boolean? after todate,
        ''' and Integer?/DateTime? pairs at the end), so a swapped argument compiles silently;
        ''' New(Nothing, 3, 9, 10D, d, True, False, "X", 5, t1, 6, t2) stores CreatedBy 5 and
        ''' LastModifiedBy 6.
        ''' </summary>
        Public Sub New( _
            ByVal rdprovisionid As Nullable(Of Integer), _
            ByVal accountheadid As Nullable(Of Integer), _
            ByVal accountid As Nullable(Of Integer), _
            ByVal interest As Nullable(Of Decimal), _
            ByVal todate As Nullable(Of DateTime), _
            ByVal postinterest As Nullable(Of Boolean), _
            ByVal posted As Nullable(Of Boolean), _
            ByVal postingtype As String, _
            ByVal createdby As Nullable(Of Integer), _
            ByVal createdon As Nullable(Of DateTime), _
            ByVal lastmodifiedby As Nullable(Of Integer), _
            ByVal lastmodifiedon As Nullable(Of DateTime))
            With Me
                ._RdProvisionId = rdprovisionid
                ._AccountHeadId = accountheadid
                ._AccountId = accountid
                ._Interest = interest
                ._ToDate = todate
                ._PostInterest = postinterest
                ._Posted = posted
                ._PostingType = postingtype
                ._CreatedBy = createdby
                ._CreatedOn = createdon
                ._LastModifiedBy = lastmodifiedby
                ._LastModifiedOn = lastmodifiedon
            End With
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Identity, auto-increment, read-only primary key per the metadata, so the database
        ''' generates the number. A new object usually carries Nothing here, and the setter accepts
        ''' whatever it is given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RdProvisionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RdProvisionId() As Nullable(Of Integer)
            Get
                Return Me._RdProvisionId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._RdProvisionId = value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to g_AccountHead.AccountHeadId, declared not nullable. The Integer? property
        ''' accepts Nothing, so the caller must assign a value before the row meets that rule.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Nullable(Of Integer)
            Get
                Return Me._AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._AccountHeadId = value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to b_Account.AccountId with the same non-null rule. Because the constructor
        ''' places this argument straight after accountheadid, the order of the two must be kept.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                Return Me._AccountId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' A money column mapped to Decimal, which keeps amounts such as 125.50 exact. It is one of
        ''' six columns here whose metadata allows NULL, with PostingType and the four audit
        ''' columns.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Interest", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Interest() As Nullable(Of Decimal)
            Get
                Return Me._Interest
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Interest = value
            End Set
        End Property

        ''' <summary>
        ''' A non-null datetime column with scale 3, so sub-millisecond detail in the DateTime may
        ''' be rounded when SQL Server stores it, and Nothing gives no valid column value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Nullable(Of DateTime)
            Get
                Return Me._ToDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._ToDate = value
            End Set
        End Property

        ''' <summary>
        ''' A non-null bit column. A Nothing left here gives no valid column value, so assign True
        ''' or False before persisting.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="PostInterest", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property PostInterest() As Nullable(Of Boolean)
            Get
                Return Me._PostInterest
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me._PostInterest = value
            End Set
        End Property

        ''' <summary>
        ''' A separate non-null bit column. No code in this class sets it from PostInterest or the
        ''' reverse, so callers keep the two flags consistent themselves.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Posted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property Posted() As Nullable(Of Boolean)
            Get
                Return Me._Posted
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me._Posted = value
            End Set
        End Property

        ''' <summary>
        ''' A one-character char column. The setter neither trims nor checks length, so a
        ''' two-character string is stored in the object as is.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PostingType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
        Public Overridable Property PostingType() As String
            Get
                Return Me._PostingType
            End Get
            Set(ByVal value As String)
                Me._PostingType = value
            End Set
        End Property

        ''' <summary>
        ''' The first audit column: an int that may be NULL, with no key or foreign-key metadata.
        ''' Nothing here fills it automatically.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' A nullable datetime audit column with the same three-digit scale as ToDate. It stays
        ''' Nothing unless the caller or the constructor supplies a time.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' A nullable int audit column. It is independent of CreatedBy, so a row can carry a
        ''' modifier id while CreatedBy is Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The last nullable datetime audit column. Its setter stores any value, so keeping it
        ''' current on each change is up to whatever code updates the row.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
