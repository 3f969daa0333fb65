' Holds one row that pairs a currency id with an account head id, plus creation and modification
' stamps. It follows the same pattern as the currency entity: private nullable fields, a
' parameterless and a positional constructor, and pass-through properties annotated with
' AdDbColumnInfo column metadata. No property validates, converts or links to another object. The
' two ids are plain integers, so resolving them to actual records is left to the calling code.
Imports Pelravia.Bank.Model
Namespace Model
''' <summary>
''' Derives from AdEntity, and all of its properties are Overridable.
''' </summary>
Public Class tr_CurrencyGLMapping
    Inherits AdEntity
    ' Methods
#Region "Constructors"
    ''' <summary>
    ''' Leaves all seven fields at Nothing, so the id pair must be set before the object describes a
    ''' real mapping.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' All id and user arguments are Nullable(Of Integer), so swapping currencyid and
    ''' accountheadid, for example, compiles and stores each in the other's field. Values are copied
    ''' unchanged, in parameter order.
    ''' </summary>
    Public Sub New(ByVal currencyglmappingid As Nullable(Of Integer), ByVal currencyid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        MyBase.New()
        Me._CurrencyGLMappingId = currencyglmappingid
        Me._CurrencyId = currencyid
        Me._AccountHeadId = accountheadid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
#End Region 'Constructors
#Region "Properties"
    ''' <summary>
    ''' Recorded as identity, auto-increment, primary key and read-only, yet it is settable and
    ''' nullable like the other fields.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyGLMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CurrencyGLMappingId() As Nullable(Of Integer)

        Get
            Return _CurrencyGLMappingId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CurrencyGLMappingId = value
        End Set
    End Property


    ''' <summary>
    ''' The metadata marks CurrencyId as required (AllowDbNull False) but not as a foreign key, with
    ''' FkTableName Nothing. Any tie to a currency row therefore rests on matching values, not on
    ''' this metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CurrencyId() As Nullable(Of Integer)

        Get
            Return _CurrencyId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CurrencyId = value
        End Set
    End Property

    ''' <summary>
    ''' Also required in the metadata, and the setter still accepts Nothing. A mapping is complete
    ''' only when both CurrencyId and AccountHeadId hold values.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of Integer)

        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _AccountHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' The four audit properties are nullable in the metadata and are never filled automatically,
    ''' so they stay Nothing unless a caller supplies them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)

        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)

        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Named LastModifiedBy here, unlike LastModifyBy on the currency entity, so code that copies
    ''' audit values between the two types must use each name as written.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)

        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)

        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region 'Properties
#Region "Private fields"
    ''' <summary>
    ''' Each backing field is written only by the constructor or its property setter and starts as
    ''' Nothing.
    ''' </summary>
    Private _CurrencyGLMappingId As Nullable(Of Integer)
    Private _CurrencyId As Nullable(Of Integer)
    Private _AccountHeadId As Nullable(Of Integer)

    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region
End Class
End Namespace
