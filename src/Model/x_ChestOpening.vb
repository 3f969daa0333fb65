' Holds one row of chest-opening data: an identity key, two foreign keys to g_OrgElement and
' x_Denomination, a quantity, and creation and modification audit stamps. Each value lives in a
' private Nullable field behind an Overridable property that reads and writes the field directly,
' with no checks or side effects. The AdDbColumnInfoAttribute on each property records the
' database column it maps to, including type, size, nullability and key or foreign-key links. An
' instance can be built empty and filled property by property, or filled in one call through the
' eight-argument constructor.
Namespace Model
''' <summary>
''' Every property is Overridable, so a subclass can intercept any get or set without changing the
''' backing fields declared here.
''' </summary>
Public Class x_ChestOpening


#Region "Constructor"

    ''' <summary>
    ''' Leaves all eight fields as Nothing, so HasValue is False on each until a setter or the other
    ''' constructor assigns it.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field in declaration order without validation, so Nothing
    ''' passes through even for the four columns marked AllowDbNull False; because six parameters
    ''' share the Integer? type, swapping two positional arguments still compiles and stores the
    ''' wrong values.
    ''' </summary>
    Sub New(ByVal chestopeningid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal denominationid As System.Nullable(Of Integer), ByVal quantity As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), _
            ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _ChestOpeningId = chestopeningid
        _OrgElementId = orgelementid
        _DenominationId = denominationid
        _Quantity = quantity
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region


#Region "Accessors"


    ''' <summary>
    ''' Backing field for the key; it stays Nothing until assigned.
    ''' </summary>
    Private _ChestOpeningId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Metadata marks this column as identity, auto-increment, primary key and read-only, while the
    ''' property setter still accepts any value a caller assigns.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChestOpeningId", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
     DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
     IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChestOpeningId() As System.Nullable(Of Integer)
        Get
            Return _ChestOpeningId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Assigning Nothing here clears the key, and HasValue becomes False.
            _ChestOpeningId = value
        End Set
    End Property


    ''' <summary>
    ''' Holds the org element reference; the attribute links it to column OrgElementId in
    ''' g_OrgElement and declares the column non-nullable.
    ''' </summary>
    Private _OrgElementId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OrgElementId = value
        End Set
    End Property


    ''' <summary>
    ''' Holds the denomination reference; the attribute links it to column DenominationId in
    ''' x_Denomination and declares the column non-nullable.
    ''' </summary>
    Private _DenominationId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=True, FkColumnName:="DenominationId", FkTableName:="x_Denomination", NumericPrecision:=10, NumericScale:=255, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DenominationId() As System.Nullable(Of Integer)
        Get
            Return _DenominationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DenominationId = value
        End Set
    End Property


    ''' <summary>
    ''' Plain non-nullable int column with no foreign key; zero or negative counts are stored
    ''' exactly as given because neither the setter nor the constructor checks the range.
    ''' </summary>
    Private _Quantity As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Quantity() As System.Nullable(Of Integer)
        Get
            Return _Quantity
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Quantity = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, like LastModifiedBy, is a nullable int column with no foreign-key link declared,
    ''' so any integer or Nothing is kept as is.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Maps to a SQL Server datetime column via SqlDateTime; a DateTime earlier than 1753, such as
    ''' an unset DateTime.MinValue, falls outside SqlDateTime's range, so Nothing is the way to
    ''' express no value here.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            ' Returns the stored Nullable as is; callers must test HasValue before reading Value
            ' or an InvalidOperationException follows.
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Audit field for the last modifier; nullable, so a row never modified can leave it Nothing.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Same datetime mapping and SqlDateTime range as CreatedOn; nothing here keeps LastModifiedOn
    ''' later than CreatedOn, so any ordering between them rests with the caller.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
     IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
     DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
     IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
     ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' Plain assignment with no change tracking, so setting this does not touch
            ' LastModifiedBy or any other field.
            _LastModifiedOn = value
        End Set
    End Property


#End Region

End Class
End Namespace
