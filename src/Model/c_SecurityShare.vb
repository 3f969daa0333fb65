' Holds one security share record as an in-memory entity derived from AdEntity, with no logic
' beyond storing and returning values. Each private field backs exactly one public Overridable
' property, and both constructors write only to those fields, so a value set by either path reads
' back unchanged. Every property carries an AdDbColumnInfo attribute giving its column name,
' database type, size, nullability and key flags, but the property code itself enforces none of
' those rules. Callers can create an empty instance and set properties one at a time, or pass all
' fourteen values at once to the full constructor.
Namespace Model
''' <summary>
'''The pupose of class is to handle c_SecurityShare related information. 
''' </summary>
Public Class c_SecurityShare
    Inherits AdEntity
#Region " Private Members "

    ''' <summary>
    ''' Backs SecurityShareId and has no value until it is assigned, as after the parameterless
    ''' constructor.
    ''' </summary>
    Private _SecurityShareId As Nullable(Of Integer)

    ''' <summary>
    ''' Like every Nullable field here, this one starts with no value, so reading its .Value before
    ''' assignment throws InvalidOperationException; check HasValue first.
    ''' </summary>
    Private _AccountId As Nullable(Of Integer)

    ''' <summary>
    ''' String fields start as Nothing, and nothing in this class trims them or limits their length.
    ''' </summary>
    Private _InFavourOf As String

    Private _Description As String

    ''' <summary>
    ''' Share count, stored on its own with no link to Amount, MarketValue or Rate.
    ''' </summary>
    Private _NoOfShares As Nullable(Of Integer)

    ''' <summary>
    ''' The three Decimal fields are separate from one another, and the class never derives one from
    ''' the others.
    ''' </summary>
    Private _MarketValue As Nullable(Of Decimal)

    Private _Rate As Nullable(Of Decimal)

    ''' <summary>
    ''' Date the valuation refers to; it keeps whatever Kind and time of day the caller supplies.
    ''' </summary>
    Private _AsOnDate As Nullable(Of DateTime)

    Private _Amount As Nullable(Of Decimal)

    Private _Remarks As String

    ''' <summary>
    ''' The four audit fields that follow are plain storage, and nothing here fills them
    ''' automatically, so they stay unset unless a caller or the full constructor supplies them.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)

    Private _CreatedOn As Nullable(Of DateTime)

    Private _LastModifiedBy As Nullable(Of Integer)

    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region
#Region " Constructors "

    ''' <summary>
    ''' Leaves all fourteen fields at their defaults: Nullable fields without a value and String
    ''' fields as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub 'New

    ''' <summary>
    ''' Takes the fourteen values in the same order as the fields are declared, so a positional call
    ''' must match that order exactly; any argument may be Nothing.
    ''' </summary>
    Public Sub New(ByVal securityshareid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal infavourof As String, ByVal description As String, ByVal noofshares As Nullable(Of Integer), ByVal marketvalue As Nullable(Of Decimal), ByVal rate As Nullable(Of Decimal), ByVal asondate As Nullable(Of DateTime), ByVal amount As Nullable(Of Decimal), ByVal remarks As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))

        ' Each argument is copied straight to its field without checks, so a negative share count,
        ' an overlong string or a missing required value is stored exactly as given.
        _SecurityShareId = securityshareid

        _AccountId = accountid

        _InFavourOf = infavourof

        _Description = description

        _NoOfShares = noofshares

        _MarketValue = marketvalue

        _Rate = rate

        _AsOnDate = asondate

        ' Amount is not computed from NoOfShares, Rate or MarketValue, so keeping those values
        ' consistent is left to the caller.
        _Amount = amount

        _Remarks = remarks

        _CreatedBy = createdby

        _CreatedOn = createdon

        ' The LastModified pair is set only from the arguments, never stamped with the current
        ' time or user.
        _LastModifiedBy = lastmodifiedby

        _LastModifiedOn = lastmodifiedon

    End Sub 'New


#End Region

#Region " Public Properties "


    ''' <summary>
    ''' The metadata marks this column as identity, auto-increment, primary key and read-only, which
    ''' means the database generates the value. The public setter still lets code assign one, so an
    ''' instance that has never been stored has no key unless it is set here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityShareId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property SecurityShareId() As Nullable(Of Integer)
        Get
            Return _SecurityShareId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Stores whatever is passed, including Nothing, with no check against the read-only
            ' flag above.
            _SecurityShareId = Value
        End Set
    End Property


    ''' <summary>
    ''' The metadata marks the column AllowDbNull False, so the column does not accept null even
    ''' though the property type does. It is also not flagged as a foreign key, so this attribute
    ''' does not describe any link to an account table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property AccountId() As Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _AccountId = Value
        End Set
    End Property


    ''' <summary>
    ''' A varchar column of size 100 with AllowDbNull False. The property still accepts Nothing or a
    ''' longer string, because the limit exists only in the metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="InFavourOf", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property InFavourOf() As String
        Get
            Return _InFavourOf
        End Get
        Set(ByVal Value As String)
            _InFavourOf = Value
        End Set
    End Property


    ''' <summary>
    ''' A nullable varchar column of size 200, so Nothing is a valid value here, unlike InFavourOf.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property


    ''' <summary>
    ''' A nullable int column, so the range is that of Int32 (-2147483648 to 2147483647). The setter
    ''' does not reject zero or negative counts.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NoOfShares", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property NoOfShares() As Nullable(Of Integer)
        Get
            Return _NoOfShares
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _NoOfShares = Value
        End Set
    End Property


    ''' <summary>
    ''' Mapped to the SQL money type, which keeps four decimal places, while the Decimal property
    ''' can carry more.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MarketValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> Public Overridable Property MarketValue() As Nullable(Of Decimal)
        Get
            Return _MarketValue
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _MarketValue = Value
        End Set
    End Property


    ''' <summary>
    ''' Mapped to numeric with precision 10 and scale 2, which allows up to eight digits before the
    ''' point and two after. A Rate of 12.345 has one more decimal place than the column's scale,
    ''' although the property itself holds it unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Rate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> Public Overridable Property Rate() As Nullable(Of Decimal)
        Get
            Return _Rate
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Rate = Value
        End Set
    End Property


    ''' <summary>
    ''' A datetime column. SQL datetime covers a narrower range than .NET DateTime, so a value such
    ''' as DateTime.MinValue is accepted by this property but lies outside that column range.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="AsOnDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property AsOnDate() As Nullable(Of DateTime)
        Get
            Return _AsOnDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _AsOnDate = Value
        End Set
    End Property


    ''' <summary>
    ''' A money column with AllowDbNull False, the same required flag that AccountId and InFavourOf
    ''' carry. The property still allows no value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Amount = Value
        End Set
    End Property


    ''' <summary>
    ''' A nullable varchar of size 200, the same shape as Description.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property


    ''' <summary>
    ''' Identifies the creator by an integer. The metadata does not mark it as a foreign key, and
    ''' the setter takes any Int32 or Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property


    ''' <summary>
    ''' A nullable datetime column. Nothing in this class sets it on construction, so a new instance
    ''' leaves it empty.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property


    ''' <summary>
    ''' Set only by callers. No property here updates it when another property changes.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property


    ''' <summary>
    ''' Like LastModifiedBy, this is never refreshed automatically. Editing a property does not
    ''' touch it, so a caller that needs an accurate timestamp must assign one.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property


#End Region

End Class 'c_SecurityShare

End Namespace
