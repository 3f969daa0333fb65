' Holds one row of a mapping between a menu entry, an account head and an account code type, with
' an allowed flag and audit fields. Each property wraps a private field and carries an
' AdDbColumnInfo attribute that records the column's name, type, size, nullability and key or
' foreign-key target. A mapping layer can read these attributes to move values between this object
' and the row. Value-type properties are Nullable, so an unset column reads as Nothing rather than
' zero or False. The setters do no checking: AllowDbNull, ColumnSize and DefaultValue are metadata
' only and are not applied to assigned values.
Namespace Model
''' <summary>
''' Every property is Overridable, so a subclass can replace any getter or setter. Readers of the
''' attributes should match columns by ColumnName, because every attribute in this class gives
''' ColumnOrdinal:=0.
''' </summary>
Public Class g_FormAccountHeadMapping
#Region " Constructors "

    ''' <summary>
    ''' Leaves every field Nothing, including IsAllowed, whose attribute declares DefaultValue:=1;
    ''' nothing in this class applies that default.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly rather than going through the properties, so overridden
    ''' setters in a subclass do not run during construction. Arguments must be passed in the same
    ''' order as the properties are declared; for example, the fifth argument always lands in
    ''' IsAllowed.
    ''' </summary>
    Public Sub New(ByVal formaccountheadmappingid As Nullable(Of Integer), ByVal menuid As Nullable(Of Decimal), ByVal accountheadid As Nullable(Of Integer), ByVal accountcodetype As Nullable(Of Integer), ByVal isallowed As Nullable(Of Boolean), ByVal tag As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _FormAccountHeadMappingId = formaccountheadmappingid
        _MenuId = menuid
        _AccountHeadId = accountheadid
        _AccountCodeType = accountcodetype
        _IsAllowed = isallowed
        _Tag = tag
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Properties "

    Private _FormAccountHeadMappingId As Nullable(Of Integer)
    ''' <summary>
    ''' Marked identity, auto-increment, primary key and read-only, so a new object normally leaves
    ''' this Nothing until the database assigns the key; the setter itself still accepts any value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FormAccountHeadMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property FormAccountHeadMappingId() As Nullable(Of Integer)
        Get
            ' Nullable(Of Integer) is a value type, so the caller receives a copy and cannot
            ' change the stored field through the returned value.
            Dim result As Nullable(Of Integer) = _FormAccountHeadMappingId
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _FormAccountHeadMappingId = Value
        End Set
    End Property

    Private _MenuId As Nullable(Of Decimal)
    ''' <summary>
    ''' Declared as numeric with precision 18 and scale 0, so the column holds whole numbers of up
    ''' to 18 digits even though the property type is Decimal. A value such as 5.5 is accepted here
    ''' and is only constrained when it reaches the database. The attribute links it to
    ''' a_Menus.MenuId.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="MenuId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="MenuId", FkTableName:="a_Menus", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property MenuId() As Nullable(Of Decimal)
        Get
            Dim result As Nullable(Of Decimal) = _MenuId
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _MenuId = Value
        End Set
    End Property

    Private _AccountHeadId As Nullable(Of Integer)
    ''' <summary>
    ''' AllowDbNull:=True, so Nothing is a valid stored state here, unlike MenuId. The attribute
    ''' names g_AccountHead.AccountHeadId as the referenced column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of Integer)
        Get
            Dim result As Nullable(Of Integer) = _AccountHeadId
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _AccountHeadId = Value
        End Set
    End Property

    Private _AccountCodeType As Nullable(Of Integer)
    ''' <summary>
    ''' The foreign-key target column is named CodeId in b_Code, not AccountCodeType. Code that
    ''' joins on this attribute must use FkColumnName rather than the property name.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountCodeType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountCodeType() As Nullable(Of Integer)
        Get
            Dim result As Nullable(Of Integer) = _AccountCodeType
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _AccountCodeType = Value
        End Set
    End Property

    Private _IsAllowed As Nullable(Of Boolean)
    ''' <summary>
    ''' Nullable(Of Boolean) gives three states (True, False, Nothing), while the bit column is
    ''' declared AllowDbNull:=False. Nothing therefore has no direct column value, and the declared
    ''' default of 1 exists only as metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsAllowed", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=1, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=Byte.MaxValue, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsAllowed() As Nullable(Of Boolean)
        Get
            Dim result As Nullable(Of Boolean) = _IsAllowed
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Boolean))
            _IsAllowed = Value
        End Set
    End Property

    Private _Tag As String
    ''' <summary>
    ''' The attribute limits the varchar column to 50 characters, but the setter does not truncate.
    ''' A 60-character string stays 60 characters in this object and is only constrained when it is
    ''' written to the database.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Tag", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=Byte.MaxValue, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Tag() As String
        Get
            Dim result As String = _Tag
            Return result
        End Get
        Set(ByVal Value As String)
            _Tag = Value
        End Set
    End Property

    Private _CreatedBy As Nullable(Of Integer)
    ''' <summary>
    ''' The attribute declares no foreign key, so the user id stored here is not tied to any table
    ''' by this metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Dim result As Nullable(Of Integer) = _CreatedBy
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Declared as datetime with scale 3, so the database keeps at most three fractional-second
    ''' digits. Finer ticks held in the DateTime may not round-trip unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Dim result As Nullable(Of DateTime) = _CreatedOn
            Return result
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    Private _LastModifyBy As Nullable(Of Integer)
    ''' <summary>
    ''' Declared the same way as CreatedBy: a nullable int with no foreign key.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As Nullable(Of Integer)
        Get
            Dim result As Nullable(Of Integer) = _LastModifyBy
            Return result
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifyBy = Value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Declared the same way as CreatedOn, so the same limit on fractional seconds applies when
    ''' this value round-trips through the database.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Dim result As Nullable(Of DateTime) = _LastModifiedOn
            Return result
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
