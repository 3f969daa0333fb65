' Holds the values of one joint record as a plain data object, with one private nullable field per
' column and a matching Overridable property that only reads or writes that field. Each property
' carries an AdDbColumnInfoAttribute naming its column and giving the database type, size,
' nullability and any primary- or foreign-key link. The attribute is the only place the class
' records which column a property belongs to; nothing in the class reads it. There is no
' validation, defaulting or change tracking. The parameterless constructor leaves every field
' empty, and the full constructor fills all sixteen at once.
Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can wrap a getter or setter without
    ''' changing how callers use it. Apart from the constructors, the class has no logic, so any
    ''' rule about what values are acceptable must be enforced elsewhere.
    ''' </summary>
    Public Class b_Joint

        ''' <summary>
        ''' Nullable, so an object that was built but not yet stored can have no key. Callers can
        ''' test HasValue to tell the two states apart instead of relying on a sentinel such as 0.
        ''' </summary>
        Private _JointId As Nullable(Of Int32)
        Private _AccountId As Nullable(Of Int32)
        ''' <summary>
        ''' Plain String, so Nothing already means "no value". The three name fields differ only in
        ''' their column metadata: Name1's column rejects null and the other two allow it.
        ''' </summary>
        Private _Name1 As String
        Private _Name2 As String
        Private _Name3 As String
        Private _AddressId As Nullable(Of Int32)
        ''' <summary>
        ''' Nullable(Of Boolean) has three states (True, False and Nothing), but its column is a
        ''' non-null bit, so only the first two have a stored form.
        ''' </summary>
        Private _ValidSignature As Nullable(Of Boolean)
        Private _ValidatingAuthority As String
        Private _AmountRange As Nullable(Of Decimal)
        Private _Designation As String
        Private _OccupationCode As Nullable(Of Int32)
        Private _Pan As String
        Private _CreatedBy As Nullable(Of Int32)
        ''' <summary>
        ''' The audit fields are ordinary data here. Nothing in the class stamps CreatedOn or
        ''' LastModifiedOn with the current time, so whoever saves the object must set them.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every String field as Nothing and every Nullable field without a value. An object
        ''' built this way and saved as-is would have no value for the non-null columns AccountId,
        ''' Name1 and ValidSignature.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Assigns each argument to its field exactly as passed, with no checks. Several adjacent
        ''' parameters share a type, such as createdby and lastmodifiedby, or name1 through name3.
        ''' Swapping them in a positional call therefore compiles without complaint and quietly
        ''' stores values in the wrong columns.
        ''' </summary>
        Public Sub New(ByVal jointid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal name1 As String, ByVal name2 As String, ByVal name3 As String, ByVal addressid As Nullable(Of Int32), ByVal validsignature As Nullable(Of Boolean), ByVal validatingauthority As String, ByVal amountrange As Nullable(Of Decimal), ByVal designation As String, ByVal occupationcode As Nullable(Of Int32), ByVal pan As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

            ' Accepts a key value even though the attribute marks JointId as an identity,
            ' auto-increment and read-only column. The constructor does not stop a caller from
            ' supplying one.
            _JointId = jointid
            _AccountId = accountid
            _Name1 = name1
            _Name2 = name2
            _Name3 = name3
            _AddressId = addressid
            _ValidSignature = validsignature
            _ValidatingAuthority = validatingauthority
            _AmountRange = amountrange
            _Designation = designation
            _OccupationCode = occupationcode
            _Pan = pan
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

        ''' <summary>
        ''' Marks the primary key: identity, auto-increment, not null and IsReadOnly True. The
        ''' setter below still overwrites the field unconditionally, so the read-only flag is
        ''' carried only as metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="JointId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property JointId() As Nullable(Of Int32)
            Get
                Return _JointId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                ' Stores any value, including Nothing, with no comparison to the previous key.
                _JointId = Value
            End Set
        End Property

        ''' <summary>
        ''' This is the foreign key to the AccountId column of b_Account, and its column rejects
        ''' null. The property is still Nullable, so an object can hold no account until one is
        ''' assigned.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                ' Performs no check that the account exists; referential integrity is left to
                ' whatever writes the row.
                _AccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a varchar column of size 100 that rejects null. The setter neither trims nor
        ''' measures, so a 150-character string or Nothing is kept in the object unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name1() As String
            Get
                Return _Name1
            End Get
            Set(ByVal Value As String)
                _Name1 = Value
            End Set
        End Property

        ''' <summary>
        ''' Same column shape as Name1, except that AllowDbNull is True, so Nothing here has a valid
        ''' stored form.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name2() As String
            Get
                Return _Name2
            End Get
            Set(ByVal Value As String)
                _Name2 = Value
            End Set
        End Property

        ''' <summary>
        ''' Like Name2, a nullable varchar of size 100 with no length check in the setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name3() As String
            Get
                Return _Name3
            End Get
            Set(ByVal Value As String)
                _Name3 = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a nullable foreign key to the AddressId column of b_Address, so a joint record
        ''' may exist with no address linked.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", FkTableName:="b_Address", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AddressId() As Nullable(Of Int32)
            Get
                Return _AddressId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _AddressId = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a bit column with AllowDbNull False and ColumnSize 1. A Nothing stored in the
        ''' property therefore has no matching column value, which is the case to handle when
        ''' writing rows.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="ValidSignature", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property ValidSignature() As Nullable(Of Boolean)
            Get
                Return _ValidSignature
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                _ValidSignature = Value
            End Set
        End Property

        ''' <summary>
        ''' A nullable varchar of size 100. The class does not tie it to ValidSignature; either can
        ''' be set without the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ValidatingAuthority", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ValidatingAuthority() As String
            Get
                Return _ValidatingAuthority
            End Get
            Set(ByVal Value As String)
                _ValidatingAuthority = Value
            End Set
        End Property

        ''' <summary>
        ''' DbType is Decimal, but the provider type is SqlMoney and the core type is money, with
        ''' NumericPrecision 19 and ColumnSize 8. A .NET Decimal can hold values larger than that
        ''' column type accepts, and the setter does no range check.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AmountRange", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property AmountRange() As Nullable(Of Decimal)
            Get
                Return _AmountRange
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                ' Keeps the full Decimal precision passed in; no rounding happens here.
                _AmountRange = Value
            End Set
        End Property

        ''' <summary>
        ''' A nullable varchar of size 50, half the width of the name columns. Longer text is held
        ''' in the object without complaint.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Designation", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Designation() As String
            Get
                Return _Designation
            End Get
            Set(ByVal Value As String)
                _Designation = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a foreign key whose target column name differs from the property name: it points
        ''' at the CodeId column of b_Code, not at a column called OccupationCode.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OccupationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OccupationCode() As Nullable(Of Int32)
            Get
                Return _OccupationCode
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _OccupationCode = Value
            End Set
        End Property

        ''' <summary>
        ''' A nullable varchar of size 25, the narrowest string column in the class. As with the
        ''' others, the setter stores any length.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Pan", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Pan() As String
            Get
                Return _Pan
            End Get
            Set(ByVal Value As String)
                _Pan = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike AccountId and AddressId, this column is not flagged as a foreign key, although it
        ''' has the same int type. The attribute records no link to any table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a datetime column with NumericPrecision 23 and NumericScale 3. The .NET DateTime
        ''' can represent moments earlier and finer than that column type stores, and the property
        ''' does not adjust them.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Not flagged as a foreign key, mirroring CreatedBy. Nothing in the class keeps the two
        ''' audit user ids consistent.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime shape as CreatedOn. Updating it on each change is up to the caller,
        ''' because the setter only stores what it is given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

    End Class

End Namespace
