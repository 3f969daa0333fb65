' Holds one database row that links a service-tax mapping key to an account head, together with
' who created and last changed it and when. Each of the six values is a Nullable field behind an
' Overridable property, and an AdDbColumnInfo attribute on each property describes the matching
' column: its type, size, nullability and key or foreign-key role. An instance is either built
' empty and filled through the setters, or built in one step by the six-argument constructor. The
' class checks none of the attribute constraints and stores whatever value it is given, Nothing
' included.
Namespace Model
Public Class x_ServiceTaxAccountHeadMapping

    #Region " Constructors "
    ''' <summary>
    ''' Every field keeps its default of Nothing (HasValue False) until a setter assigns it.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Arguments are positional in column order; the four Integer ids share one type and the two
    ''' dates share another, so swapping two of them still compiles and silently misassigns them.
    ''' </summary>
    Public Sub New(
        ByVal servicetaxaccountheadmappingid As Nullable(Of Integer), _
        ByVal accountheadid As Nullable(Of Integer), _
        ByVal createdby As Nullable(Of Integer), _
        ByVal createdon As Nullable(Of DateTime), _
        ByVal lastmodifiedby As Nullable(Of Integer), _
        ByVal lastmodifiedon As Nullable(Of DateTime))
        MyBase.New
        ' Assigns the backing fields directly rather than going through the properties, so any
        ' override of a setter in a derived class does not run during construction.
        _ServiceTaxAccountHeadMappingId = servicetaxaccountheadmappingid
        _AccountHeadId = accountheadid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    #End Region

    #Region " Public Properties "

    ''' <summary>
    ''' Marks the key as an identity, auto-increment, read-only primary key that disallows nulls;
    ''' the Nullable type still lets an object exist before the database has supplied the value.
    ''' Every attribute in this class gives ColumnOrdinal 0, so ordinal cannot tell the columns
    ''' apart.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="id of service tax account head mapping", _
    ColumnName:="ServiceTaxAccountHeadMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, _
    DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, _
    IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10 , NumericScale:=Byte.MaxValue, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int" )> _
    Public Overridable Property ServiceTaxAccountHeadMappingId() As Nullable(Of Integer) 
        Get
            Return _ServiceTaxAccountHeadMappingId
        End Get
        Set (ByVal value As Nullable(Of Integer))
                _ServiceTaxAccountHeadMappingId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field shared by the property above and the full constructor.
    ''' </summary>
    Private _ServiceTaxAccountHeadMappingId As Nullable(Of Integer)

    ''' <summary>
    ''' Described as a non-null foreign key to the AccountHeadId column of g_AccountHead, but the
    ''' setter still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, _
    DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, _
    IsForeignKey:=true, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10 , NumericScale:=Byte.MaxValue, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int" )> _
    Public Overridable Property AccountHeadId() As Nullable(Of Integer) 
        Get
            Return _AccountHeadId
        End Get
        Set (ByVal value As Nullable(Of Integer))
                _AccountHeadId = value
        End Set
    End Property
    Private _AccountHeadId As Nullable(Of Integer)

    ''' <summary>
    ''' First of four audit columns, all declared to allow null in the database.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
    DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, _
    IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10 , NumericScale:=Byte.MaxValue, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int" )> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer) 
        Get
            Return _CreatedBy
        End Get
        Set (ByVal value As Nullable(Of Integer))
                _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Integer)

    ''' <summary>
    ''' Maps to a SQL datetime column (precision 23, scale 3), so when stored, a DateTime with finer
    ''' resolution is rounded to that type's roughly three-millisecond steps.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", _
    ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
    DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, _
    IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23 , NumericScale:=3, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime" )> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime) 
        Get
            Return _CreatedOn
        End Get
        Set (ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Same shape as CreatedBy: a nullable int column with no foreign-key link declared.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
    DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, _
    IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10 , NumericScale:=Byte.MaxValue, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int" )> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer) 
        Get
            Return _LastModifiedBy
        End Get
        Set (ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Integer)

    ''' <summary>
    ''' Same datetime mapping and rounding as CreatedOn.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", _
    ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
    DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, _
    IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23 , NumericScale:=3, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime" )> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime) 
        Get
            Return _LastModifiedOn
        End Get
        Set (ByVal value As Nullable(Of DateTime))
                ' Stored as given, with no check that it falls after CreatedOn.
                _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As Nullable(Of DateTime)


    #End Region


End Class
End Namespace
