' Holds one RD provision row in memory as a plain object: eight private backing fields, two
' constructors that fill them, and eight Overridable properties that read and write those fields
' unchanged. Each property carries an AdDbColumnInfoAttribute describing its column (name, SQL
' type, size, key, nullability, foreign-key target), which other code can read by reflection to
' map the object to the table. No member here opens a connection, converts a value or validates
' input, so all state is the fields, set either through the full constructor or one property at a
' time.
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Framework.Component
Imports Pelravia.Framework.Service
Imports Pelravia.Framework.Component.AdDbCommand


Namespace Model


    ''' <summary>
    ''' Not NotInheritable and every property is Overridable, so a subclass can replace any
    ''' accessor; outside code reaches the fields only through these properties or the constructor.
    ''' </summary>
    Public Class x_RDProvision

#Region "Instance Variables"

        ''' <summary>
        ''' Every field is a Nullable value or a String, so an instance can represent a row whose
        ''' values are not yet known; all eight start as Nothing.
        ''' </summary>
        Private _RdProvisionId As Nullable(Of Integer)
        Private _AccountHeadId As Nullable(Of Integer)
        Private _AccountId As Nullable(Of Integer)
        Private _Interest As Nullable(Of Decimal)
        Private _ToDate As Nullable(Of DateTime)
        Private _PostInterest As Nullable(Of Boolean)
        Private _Posted As Nullable(Of Boolean)
        Private _PostingType As String
#End Region

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field Nothing, so HasValue is False on each Nullable property until a
        ''' caller assigns it.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies each argument into its field by position, with no conversion or checks. Three
        ''' Integer? parameters lead and two Boolean? follow todate, so swapping accountheadid and
        ''' accountid, or postinterest and posted, still compiles and stores values in the wrong
        ''' column; New(Nothing, 7, 42, ...) gives AccountHeadId 7 and AccountId 42.
        ''' </summary>
        Public Sub New( _
            ByVal rdprovisionid As Nullable(Of Integer), _
            ByVal accountheadid As Nullable(Of Integer), _
            ByVal accountid As Nullable(Of Integer), _
            ByVal interest As Nullable(Of Decimal), _
            ByVal todate As Nullable(Of DateTime), _
            ByVal postinterest As Nullable(Of Boolean), _
            ByVal posted As Nullable(Of Boolean), _
            ByVal postingtype As String)
            With Me
                ._RdProvisionId = rdprovisionid
                ._AccountHeadId = accountheadid
                ._AccountId = accountid
                ._Interest = interest
                ._ToDate = todate
                ._PostInterest = postinterest
                ._Posted = posted
                ._PostingType = postingtype

            End With
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Metadata marks RdProvisionId as identity, auto-increment, read-only and primary key, so
        ''' the database generates it. The setter still accepts any value, and a new row can leave
        ''' it Nothing.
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
        ''' Foreign key to AccountHeadId in g_AccountHead. The metadata sets AllowDbNull:=False, but
        ''' the property type allows Nothing and the setter does not check, so the caller must
        ''' assign a value before the row meets that column rule.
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
        ''' Foreign key to AccountId in b_Account, also declared not nullable; the same caller-side
        ''' rule applies as for AccountHeadId.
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
        ''' Maps to a money column (SqlMoney). A Decimal keeps an amount such as 125.50 exact.
        ''' Interest and PostingType are the only two columns here that the metadata lets be NULL.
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
        ''' Declared a non-null datetime column with scale 3, so a value with finer precision than
        ''' three fractional digits may be rounded when SQL Server stores it.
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
        ''' PostInterest and Posted are non-null bit columns, so a Nothing left in either has no
        ''' valid column value; set both to True or False before persisting.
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
        ''' Independent of PostInterest: nothing in this class ties one flag to the other or changes
        ''' either on its own.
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
        ''' A char column of size 1, so only one character fits; the setter accepts a longer or
        ''' empty string unchanged, and Nothing is allowed by the metadata.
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

#End Region

    End Class

End Namespace
