' Holds one bank row in memory. Eight private fields back eight overridable properties, and each
' property carries an AdDbColumnInfoAttribute that describes its database column: name, DbType,
' size, nullability, and key and identity flags. The class has no database logic of its own. It
' only stores values, so anything that maps it to a table has to read those attributes. An
' instance can be filled through the eight-argument constructor, or created empty and then
' assigned one property at a time.
Namespace Model
    ''' <summary>
    ''' Every property is Overridable, so a subclass can wrap a getter or setter while the storage
    ''' stays in these private fields.
    ''' </summary>
    Public Class g_Bank
        ''' <summary>
        ''' Nullable so an instance can exist before it has a key. The attribute on BankId marks the
        ''' column as identity, auto-increment and read-only, which means the database supplies the
        ''' value.
        ''' </summary>
        Private _BankId As Nullable(Of Integer)
        ''' <summary>
        ''' The string fields start as Nothing. Their attributes say AllowDbNull False, but nothing
        ''' in this class rejects Nothing, so callers must set Code, Name and Location themselves.
        ''' </summary>
        Private _Code As String
        Private _Name As String
        Private _Location As String
        ''' <summary>
        ''' The four audit fields are nullable, which matches AllowDbNull True on their attributes.
        ''' A missing value is HasValue False rather than zero or DateTime.MinValue.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field unset, with the strings Nothing and the nullables without a value.
        ''' Use this constructor when properties are assigned one by one.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies the arguments straight into the fields in declaration order. bankid, createdby
        ''' and lastmodifiedby are all Integer?, so passing them in the wrong order still compiles.
        ''' For example, New(5, "X", "N", "L", 7, ...) sets BankId to 5 and CreatedBy to 7, while
        ''' swapping the two numbers would silently store the creator as the key.
        ''' </summary>
        Public Sub New(ByVal bankid As Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal location As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._BankId = bankid
            Me._Code = code
            Me._Name = name
            Me._Location = location
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' IsPrimaryKey, IsIdentity and IsReadOnly only describe the column. The setter below still
        ''' accepts any value, so honouring read-only is up to whatever code reads this attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BankId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BankId() As Nullable(Of Integer)
            Get
                Return _BankId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Assigning Nothing here clears the key, so BankId.HasValue becomes False.
                _BankId = value
            End Set
        End Property

        ''' <summary>
        ''' ColumnSize 50 caps the column, not the property. A 60-character code is stored here
        ''' unchanged, because the setter neither trims nor checks length.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        ''' <summary>
        ''' Name and Location share the same shape: varchar, size 100, not nullable. The setters do
        ''' no length check.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Location", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Location() As String
            Get
                Return _Location
            End Get
            Set(ByVal value As String)
                _Location = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and LastModifiedBy are int columns with ColumnSize 4 and NumericPrecision 10,
        ''' and both allow null.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn is the only column here whose attribute has HasDefaultValue True, with
        ''' DefaultValue 0. For every other property, HasDefaultValue is False.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' The setter stores whatever it receives, including Nothing. The column default in
                ' the attribute is not applied here.
                _CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn matches CreatedOn in type, size and precision (23, scale 3), but it has
        ''' no default value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' Like every setter in this class, this is a plain assignment: it keeps no change
                ' tracking and sets no timestamp automatically.
                _LastModifiedOn = value
            End Set
        End Property


    End Class

End Namespace
