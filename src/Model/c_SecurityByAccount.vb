' Holds the values of one database row as nullable fields, each exposed through an Overridable
' property whose AdDbColumnInfoAttribute records the column name, database type, size,
' nullability, key and foreign-key details. Values get in either through the nine-argument
' constructor, which writes the backing fields directly, or through the property setters. Values
' come out through getters that return the stored Nullable value unchanged. No member checks its
' input, so the column rules in the attributes are metadata for code that reads them; nothing in
' this class enforces them.
Namespace Model
''' <summary>
''' Derives from AdEntity, and every column property is Overridable, so a subclass can replace any
''' getter or setter.
''' </summary>
Public Class c_SecurityByAccount
    Inherits AdEntity

#Region "#Constructor#"
    ''' <summary>
    ''' Leaves every field as Nothing (HasValue False), including the key columns marked AllowDbNull
    ''' False; callers fill them in afterwards through the setters.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Takes one argument per column, in the same order as the properties and fields below; any
    ''' argument may be Nothing.
    ''' </summary>
    Public Sub New(securitybyaccountid As System.Nullable(Of Int32), refid As System.Nullable(Of Int32), securitytypeid As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), isprimary As System.Nullable(Of Boolean), createdby As System.Nullable(Of Int32), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Int32), lastmodifiedon As System.Nullable(Of DateTime))
        ' Assigns backing fields rather than properties, so a subclass that overrides a setter
        ' will not see these initial values pass through it.
        _SecurityByAccountId = securitybyaccountid
        _RefId = refid
        _SecurityTypeId = securitytypeid
        _AccountId = accountid
        _IsPrimary = isprimary
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "#Properties#"

    ''' <summary>
    ''' Marked as the identity, auto-increment, primary-key and read-only column, yet the property
    ''' still has a public setter; the read-only flag lives only in the metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityByAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property SecurityByAccountId() As System.Nullable(Of Int32)
        Get
            ' Nullable(Of Int32) is a value type, so the caller receives a copy and cannot change
            ' the stored field through the returned value.
            Dim tmp As System.Nullable(Of Int32) = _SecurityByAccountId
            Return tmp
        End Get
        Set(value As System.Nullable(Of Int32))
            _SecurityByAccountId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared AllowDbNull False with no foreign key, but the setter stores Nothing without
    ''' complaint.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RefId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property RefId() As System.Nullable(Of Int32)
        Get
            Dim tmp As System.Nullable(Of Int32) = _RefId
            Return tmp
        End Get
        Set(value As System.Nullable(Of Int32))
            _RefId = value
        End Set
    End Property

    ''' <summary>
    ''' The only nullable foreign key: it points at SecurityTypeId in c_SecurityType, and Nothing is
    ''' an allowed value for this column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SecurityTypeId", FkTableName:="c_SecurityType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property SecurityTypeId() As System.Nullable(Of Int32)
        Get
            Dim tmp As System.Nullable(Of Int32) = _SecurityTypeId
            Return tmp
        End Get
        Set(value As System.Nullable(Of Int32))
            _SecurityTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' A required foreign key to AccountId in b_Account; unlike SecurityTypeId above, the attribute
    ''' does not allow Nothing here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property AccountId() As System.Nullable(Of Int32)
        Get
            Dim tmp As System.Nullable(Of Int32) = _AccountId
            Return tmp
        End Get
        Set(value As System.Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property


    ''' <summary>
    ''' Mapped to a bit column that does not allow nulls, while the property type is Nullable(Of
    ''' Boolean). A freshly constructed object therefore reports Nothing here rather than False
    ''' until a value is set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsPrimary", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
  Public Overridable Property IsPrimary() As System.Nullable(Of Boolean)
        Get
            Dim tmp As System.Nullable(Of Boolean) = _IsPrimary
            Return tmp
        End Get
        Set(value As System.Nullable(Of Boolean))
            _IsPrimary = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the three after it are the only columns with AllowDbNull True apart from
    ''' SecurityTypeId, so leaving them as Nothing matches their metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Dim tmp As System.Nullable(Of Int32) = _CreatedBy
            Return tmp
        End Get
        Set(value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Maps to a datetime column of size 8 with precision 23 and scale 3. The property itself
    ''' carries a full DateTime, and no rounding happens in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Dim tmp As System.Nullable(Of DateTime) = _CreatedOn
            Return tmp
        End Get
        Set(value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Dim tmp As System.Nullable(Of Int32) = _LastModifiedBy
            Return tmp
        End Get
        Set(value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Same mapping as CreatedOn. No code here sets it or LastModifiedBy automatically when another
    ''' property changes; the caller must set both.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Dim tmp As System.Nullable(Of DateTime) = _LastModifiedOn
            Return tmp
        End Get
        Set(value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Backing storage for the properties above. Each field starts as Nothing, and only the
    ''' nine-argument constructor and the matching setter write to it.
    ''' </summary>
    Private _SecurityByAccountId As System.Nullable(Of Int32)
    Private _RefId As System.Nullable(Of Int32)
    Private _SecurityTypeId As System.Nullable(Of Int32)
    Private _AccountId As System.Nullable(Of Int32)
    Private _IsPrimary As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region

End Class
End Namespace
