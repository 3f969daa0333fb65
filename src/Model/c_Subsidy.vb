' Holds one subsidy row in memory as a plain data object, with one nullable backing field per
' column. Each field is exposed through an Overridable property whose AdDbColumnInfoAttribute
' records the column's name, SQL type, size, nullability and key role. Values enter either through
' the full constructor, which writes the backing fields directly in a fixed positional order, or
' one at a time through the property setters. No method here validates, converts or relates one
' value to another. The column metadata exists only in the attributes, so code that needs it has
' to read them by reflection.
Namespace Model
Public Class c_Subsidy
    ''' <summary>
    ''' Class-level Dim declares private fields. Every one is Nullable, so Nothing can stand for an
    ''' unset value or a database null. Each is read and written only through its matching property
    ''' or the full constructor.
    ''' </summary>
    Dim _SubsidyId As Nullable(Of Int32)
    Dim _AccountId As Nullable(Of Int32)
    Dim _SubsidyDate As Nullable(Of DateTime)
    Dim _SubsidyAmount As Nullable(Of Decimal)
    Dim _SubsidyAccountId As Nullable(Of Int32)
    Dim _IsGranted As Nullable(Of Boolean)
    Dim _GrantedDate As Nullable(Of DateTime)
    Dim _CreatedOn As Nullable(Of DateTime)
    Dim _CreatedBy As Nullable(Of Int32)
    Dim _LastModifiedOn As Nullable(Of DateTime)
    Dim _LastModifiedBy As Nullable(Of Int32)

    ''' <summary>
    ''' Leaves every field Nothing, so a caller can build a row one property at a time. Until they
    ''' are set, even the columns marked non-nullable hold Nothing.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Parameters are positional, and five share Int32 while four share DateTime. Swapping two of
    ''' them, for example createdby and lastmodifiedby, still compiles and silently stores each
    ''' value in the other column.
    ''' </summary>
    Sub New(ByVal subsidyid As Nullable(Of Int32),
    ByVal accountid As Nullable(Of Int32),
    ByVal subsidydate As Nullable(Of DateTime),
    ByVal subsidyamount As Nullable(Of Decimal),
    ByVal subsidyaccountid As Nullable(Of Int32),
    ByVal isgranted As Nullable(Of Boolean),
    ByVal granteddate As Nullable(Of DateTime),
    ByVal createdon As Nullable(Of DateTime),
    ByVal createdby As Nullable(Of Int32),
    ByVal lastmodifiedon As Nullable(Of DateTime),
    ByVal lastmodifiedby As Nullable(Of Int32))
        ' Assigns the backing fields rather than the properties, so an override of any Overridable
        ' setter in a derived class does not run during this constructor.
        _SubsidyId = subsidyid
        _AccountId = accountid
        _SubsidyDate = subsidydate
        _SubsidyAmount = subsidyamount
        _SubsidyAccountId = subsidyaccountid
        _IsGranted = isgranted
        _GrantedDate = granteddate
        _CreatedOn = createdon
        _CreatedBy = createdby
        _LastModifiedOn = lastmodifiedon
        _LastModifiedBy = lastmodifiedby
    End Sub


    ''' <summary>
    ''' The attribute marks SubsidyId as the identity, auto-increment primary key and as read-only.
    ''' The setter below still accepts any value, and a new object holds Nothing here until
    ''' something assigns it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,
        ColumnDescription:="",
        ColumnName:="SubsidyId",
        ColumnOrdinal:=0,
        ColumnSize:=4,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=False,
        IsIdentity:=True,
        IsAutoIncrement:=True,
        DataTypeName:=Nothing,
        DataType:=GetType(Int32),
        IsPrimaryKey:=True,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=True,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=10,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
        CoreDbType:="int")>
    Public Overridable Property SubsidyId() As Nullable(Of Int32)
        Get
            Return _SubsidyId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _SubsidyId = value
        End Set
    End Property


    ''' <summary>
    ''' AccountId is the only column in this class flagged as a foreign key, pointing at AccountId
    ''' in b_Account. It is marked non-nullable although the property type allows Nothing, and
    ''' nothing in this class checks that the referenced account exists.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,
        ColumnDescription:="",
        ColumnName:="AccountId",
        ColumnOrdinal:=0,
        ColumnSize:=4,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=False,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(Int32),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=True,
        FkColumnName:="AccountId",
        FkTableName:="b_Account",
        NumericPrecision:=10,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
        CoreDbType:="int")>
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property


    ''' <summary>
    ''' The column is SQL datetime, whose range starts in 1753 and which stores time in steps of
    ''' roughly three milliseconds. DateTime.MinValue therefore cannot be stored, and a value such
    ''' as 10:00:00.001 may come back slightly different. Nothing here is distinct from
    ''' DateTime.MinValue.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime,
        ColumnDescription:="",
        ColumnName:="SubsidyDate",
        ColumnOrdinal:=0,
        ColumnSize:=8,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=False,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(DateTime),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=23,
        NumericScale:=3,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
        CoreDbType:="datetime")>
    Public Overridable Property SubsidyDate() As Nullable(Of DateTime)
        Get
            Return _SubsidyDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _SubsidyDate = value
        End Set
    End Property


    ''' <summary>
    ''' Maps a Decimal onto SQL money, an eight-byte type with four decimal places. A value such as
    ''' 12.345678 carries more precision than the column can keep, and the class does not round it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal,
        ColumnDescription:="",
        ColumnName:="SubsidyAmount",
        ColumnOrdinal:=0,
        ColumnSize:=8,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=False,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(Decimal),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=19,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),
        CoreDbType:="money")>
    Public Overridable Property SubsidyAmount() As Nullable(Of Decimal)
        Get
            Return _SubsidyAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _SubsidyAmount = value
        End Set
    End Property


    ''' <summary>
    ''' Unlike AccountId, this column allows nulls and carries no foreign-key flag, so Nothing is a
    ''' valid stored value and no table link is declared for it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,
        ColumnDescription:="",
        ColumnName:="SubsidyAccountId",
        ColumnOrdinal:=0,
        ColumnSize:=4,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(Int32),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=10,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
        CoreDbType:="int")>
    Public Overridable Property SubsidyAccountId() As Nullable(Of Int32)
        Get
            Return _SubsidyAccountId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _SubsidyAccountId = value
        End Set
    End Property


    ''' <summary>
    ''' SQL bit column held as a three-state value: True, False or Nothing. Code testing it must
    ''' handle Nothing separately, since Nothing here is neither granted nor not granted.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean,
        ColumnDescription:="",
        ColumnName:="IsGranted",
        ColumnOrdinal:=0,
        ColumnSize:=1,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(Boolean),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=255,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),
        CoreDbType:="bit")>
    Public Overridable Property IsGranted() As Nullable(Of Boolean)
        Get
            Return _IsGranted
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsGranted = value
        End Set
    End Property


    ''' <summary>
    ''' Kept independently of IsGranted. Setting IsGranted to True leaves this date unchanged, and
    ''' no code here makes the two agree.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime,
        ColumnDescription:="",
        ColumnName:="GrantedDate",
        ColumnOrdinal:=0,
        ColumnSize:=8,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(DateTime),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=23,
        NumericScale:=3,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
        CoreDbType:="datetime")>
    Public Overridable Property GrantedDate() As Nullable(Of DateTime)
        Get
            Return _GrantedDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _GrantedDate = value
        End Set
    End Property


    ''' <summary>
    ''' The columns CreatedOn, CreatedBy, LastModifiedOn and LastModifiedBy all allow nulls, and
    ''' this class never stamps them. The caller supplies them, either through the setters or as the
    ''' constructor's last four arguments.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime,
        ColumnDescription:="",
        ColumnName:="CreatedOn",
        ColumnOrdinal:=0,
        ColumnSize:=8,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(DateTime),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=23,
        NumericScale:=3,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
        CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Holds a plain Int32 with no declared foreign key, so the attribute names no table for this
    ''' id.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,
        ColumnDescription:="",
        ColumnName:="CreatedBy",
        ColumnOrdinal:=0,
        ColumnSize:=4,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(Int32),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=10,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
        CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Like CreatedOn, this is SQL datetime, so the same 1753 lower bound applies. Nothing here
    ''' updates it when another property changes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime,
        ColumnDescription:="",
        ColumnName:="LastModifiedOn",
        ColumnOrdinal:=0,
        ColumnSize:=8,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(DateTime),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=23,
        NumericScale:=3,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
        CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Every attribute in this class gives ColumnOrdinal 0, so the ordinal cannot tell the columns
    ''' apart. ColumnName, here LastModifiedBy, is the value that identifies each one.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,
        ColumnDescription:="",
        ColumnName:="LastModifiedBy",
        ColumnOrdinal:=0,
        ColumnSize:=4,
        IsUnique:=False,
        IsKey:=False,
        AllowDbNull:=True,
        IsIdentity:=False,
        IsAutoIncrement:=False,
        DataTypeName:=Nothing,
        DataType:=GetType(Int32),
        IsPrimaryKey:=False,
        HasDefaultValue:=False,
        DefaultValue:=Nothing,
        IsReadOnly:=False,
        IsForeignKey:=False,
        FkColumnName:=Nothing,
        FkTableName:=Nothing,
        NumericPrecision:=10,
        NumericScale:=255,
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
        CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property


End Class
End Namespace
