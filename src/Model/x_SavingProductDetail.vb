' Holds one row of a savings product detail table as eleven nullable fields. Callers fill it
' either through the full constructor in one call or property by property after the parameterless
' constructor. Each property wraps one field and carries an AdDbColumnInfo attribute describing
' the matching column: its name, database type, size, nullability, key and foreign-key facts. The
' class only stores and returns values and never checks them against that metadata, so any rule
' the attributes describe must be applied by whatever code reads them.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. Nothing here
''' validates input, so an instance may hold Nothing in a property whose attribute says AllowDbNull
''' False, or a value too wide for its column.
''' </summary>
Public Class x_SavingProductDetail

#Region "Member Variables"
	''' <summary>
	''' All fields are Nullable types, so after the parameterless constructor every one of them is
	''' Nothing. That is how an instance tells an unset value apart from zero or the minimum date.
	''' </summary>
	Private _SavingDetailProductId As Integer?
    Private _AccountId As Integer?
    Private _ProductDate As DateTime?
    Private _Product As Decimal?
    Private _TotalProduct As Decimal?
    Private _InterestRate As Decimal?
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?
    Private _intrestAmount As Decimal?
#End Region

#Region "Constructors"
	''' <summary>
	''' Default constructor.  Must have if you have any other constructors.
	''' </summary>
    Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are copied into the fields in the same order as the parameter list, with no
	''' checks. Four parameters are Decimal? and several are Integer?, so passing two of them in the
	''' wrong order still compiles and stores wrong values silently. For example, swapping product
	''' and totalproduct leaves Product holding the total. Passing Nothing for savingdetailproductid
	''' leaves the key unset.
	''' </summary>
	Public Sub New(    savingdetailproductid As Integer?,     accountid As Integer?,     productdate As DateTime?,     product As Decimal?,     totalproduct As Decimal?,     interestrate As Decimal?,     createdby As Integer?,     createdon As DateTime?,     lastmodifiedby As Integer?,     lastmodifiedon As DateTime?,     intrestamount As Decimal?    )
        _SavingDetailProductId = savingdetailproductid
        _AccountId = accountid
        _ProductDate = productdate
        _Product = product
        _TotalProduct = totalproduct
        _InterestRate = interestrate
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _intrestAmount = intrestamount

	End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The attribute marks this column as the primary key, identity, auto-increment and read-only.
    ''' The property still has a public setter, because the metadata only describes the column and
    ''' enforces nothing on the object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SavingDetailProductId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SavingDetailProductId() As Integer?
        Get
            Return _SavingDetailProductId
        End Get
        Set(ByVal value As Integer?)
            _SavingDetailProductId = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a required foreign key to the AccountId column of b_Account. The class does not
    ''' check that the account exists or that a value was set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As Integer?
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Integer?)
            _AccountId = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a datetime column with precision 23 and scale 3, so the stored value keeps
    ''' milliseconds at most. Its AllowDbNull False means the column expects a date even though the
    ''' property can be Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ProductDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ProductDate() As DateTime?
        Get
            Return _ProductDate
        End Get
        Set(ByVal value As DateTime?)
            _ProductDate = value
        End Set
    End Property

    ''' <summary>
    ''' Product is described as an eight-byte money column backed by SqlMoney. The Decimal? property
    ''' itself accepts more digits than that column stores.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Product", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Product() As Decimal?
        Get
            Return _Product
        End Get
        Set(ByVal value As Decimal?)
            _Product = value
        End Set
    End Property

    ''' <summary>
    ''' TotalProduct uses the same money description as Product. This class never derives it from
    ''' Product or keeps the two in step, so the caller sets each one separately.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TotalProduct", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
    Public Overridable Property TotalProduct() As Decimal?
        Get
            Return _TotalProduct
        End Get
        Set(ByVal value As Decimal?)
            _TotalProduct = value
        End Set
    End Property

    ''' <summary>
    ''' Described as numeric with precision 4 and scale 2, which allows at most two digits before
    ''' the point and two after. For example, 12.50 fits, but 123.45 needs precision 5. The Decimal?
    ''' property accepts either, so any range check happens outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property InterestRate() As Decimal?
        Get
            Return _InterestRate
        End Get
        Set(ByVal value As Decimal?)
            _InterestRate = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are the only four columns whose
    ''' attributes set AllowDbNull to True. Leaving any of them Nothing therefore matches their
    ''' column description.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same datetime description as ProductDate, but here the column allows nulls. Nothing
    ''' in the class fills it in automatically.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a nullable int column like CreatedBy. The class updates it only when a caller
    ''' assigns it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime column. The class never refreshes it when other properties change, so
    ''' keeping it current is up to the caller.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only column whose attribute sets HasDefaultValue to True, with DefaultValue 0.
    ''' The property itself still starts as Nothing rather than 0. The property name matches the
    ''' ColumnName string exactly, spelling included.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="intrestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
    Public Overridable Property intrestAmount() As Decimal?
        Get
            Return _intrestAmount
        End Get
        Set(ByVal value As Decimal?)
            _intrestAmount = value
        End Set
    End Property

#End Region

End Class
End Namespace
