' Holds one row that links a group to an account head, plus who created and last changed it and
' when. Each column is a nullable backing field behind an Overridable get/set property that only
' passes the value through. Each property carries an attribute giving its column name, database
' type, size, nullability, key and foreign-key facts for any code that reads those attributes. The
' class itself checks none of that metadata, so any value, including Nothing, can be stored in any
' property.
Imports System

Namespace Model
    Public Class rp_GroupAccountHeadMapping
        ''' <summary>
        ''' Every field is Nullable, so a column that was never assigned reads as Nothing rather
        ''' than 0 or a default Date; check HasValue before using .Value.
        ''' </summary>
        Private _GroupAccountHeadMappingId As System.Nullable(Of Integer)
        Private _GroupId As System.Nullable(Of Integer)
        Private _AccountHeadId As System.Nullable(Of Integer)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of Date)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)

        ''' <summary>
        ''' Leaves all seven fields Nothing, so an object can be built empty and filled one property
        ''' at a time.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are positional and follow the field order exactly, so swapping two Integer
        ''' arguments compiles silently. Nothing is validated, and Nothing is accepted for every
        ''' argument, including the id.
        ''' </summary>
        Public Sub New(ByVal groupaccountheadmappingid As System.Nullable(Of Integer), ByVal groupid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            _GroupAccountHeadMappingId = groupaccountheadmappingid
            _GroupId = groupid
            _AccountHeadId = accountheadid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub


        ''' <summary>
        ''' The metadata marks this column as the primary key and as a read-only, auto-incrementing
        ''' identity. The property still accepts any value, so it is the code reading the attribute
        ''' that must decide not to write it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GroupAccountHeadMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property GroupAccountHeadMappingId() As System.Nullable(Of Integer)
            Get
                Return _GroupAccountHeadMappingId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _GroupAccountHeadMappingId = value
            End Set
        End Property


        ''' <summary>
        ''' The metadata records a foreign key to GroupId in rp_Groups and AllowDbNull False.
        ''' Because the type is Nullable, Nothing can still sit here until the database or
        ''' attribute-driven code rejects it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GroupId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="GroupId", FkTableName:="rp_Groups", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property GroupId() As System.Nullable(Of Integer)
            Get
                Return _GroupId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _GroupId = value
            End Set
        End Property


        ''' <summary>
        ''' The metadata records a foreign key to AccountHeadId in g_AccountHead, and this pair with
        ''' GroupId forms the link. IsUnique is False on each column and neither this nor the class
        ''' stops the same pair from appearing in two objects.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _AccountHeadId = value
            End Set
        End Property


        ''' <summary>
        ''' The audit columns allow nulls in the metadata and declare no foreign key, so CreatedBy
        ''' is just an integer here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property


        ''' <summary>
        ''' The metadata maps this to a SQL datetime with precision 23 and scale 3, read as
        ''' SqlDateTime, whose range starts in 1753. For example, Date.MinValue, year 1, fits in
        ''' this property but lies outside what SqlDateTime can hold.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property


        ''' <summary>
        ''' Mirrors CreatedBy. Nothing in the class updates it when other properties change, so
        ''' callers must set it themselves.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property


        ''' <summary>
        ''' Has the same datetime mapping and range limit as CreatedOn, and like LastModifiedBy it
        ''' is never stamped automatically.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                ' Stores the value as given; no time zone conversion or rounding happens here.
                _LastModifiedOn = value
            End Set
        End Property
    End Class
End Namespace
