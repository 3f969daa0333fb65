' Holds one saving-interest verification record as an in-memory object. Each private field backs
' one Overridable property, and each property carries an AdDbColumnInfo attribute giving the
' matching column's name, type, size, nullability and key links. The class does no validation or
' database work itself: the attributes are metadata for whatever code reads them, and the
' properties carry the values. An object is filled either through the setters after the empty
' constructor, or all at once through the thirteen-argument constructor. Because every value-type
' property is wrapped in Nullable, any property can hold Nothing, even where the attribute says
' the column disallows nulls.
Namespace Model
Public Class x_SavingInterestVerification

    ''' <summary>
    ''' Stays Nothing until assigned. The attribute marks this column as an identity, auto-increment
    ''' primary key, so its value comes from the database rather than from new objects.
    ''' </summary>
    Private _SavingInterestVerificationId As Nullable(Of Int32)
    ''' <summary>
    ''' IsPrimaryKey and IsIdentity are True and AllowDbNull is False. The property is still
    ''' Nullable, which lets an object exist before any key has been assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SavingInterestVerificationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SavingInterestVerificationId() As Nullable(Of Int32)
        Get
            Return _SavingInterestVerificationId
        End Get
        Set(value As Nullable(Of Int32))
            ' IsReadOnly being True in the attribute does not restrict this setter, which stays
            ' public and accepts any value, including Nothing.
            _SavingInterestVerificationId = value
        End Set
    End Property

    Private _AccountId As Nullable(Of Int32)
    ''' <summary>
    ''' The attribute links this column as a foreign key to AccountId in b_Account and marks it not
    ''' nullable. The property itself still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(value As Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property

    ''' <summary>
    ''' Neither FromDate nor ToDate is required by its column, and nothing here enforces that
    ''' FromDate comes on or before ToDate.
    ''' </summary>
    Private _FromDate As Nullable(Of DateTime)
    ''' <summary>
    ''' The datetime column keeps three fractional-second digits (precision 23, scale 3). A .NET
    ''' DateTime carries finer ticks, so a value stored here may not read back identical.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property FromDate() As Nullable(Of DateTime)
        Get
            Return _FromDate
        End Get
        Set(value As Nullable(Of DateTime))
            _FromDate = value
        End Set
    End Property

    Private _ToDate As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ToDate() As Nullable(Of DateTime)
        Get
            Return _ToDate
        End Get
        Set(value As Nullable(Of DateTime))
            _ToDate = value
        End Set
    End Property

    Private _AccountHeadId As Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to AccountHeadId in g_AccountHead, and the column disallows nulls, unlike the
    ''' two range dates above.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(value As Nullable(Of Int32))
            _AccountHeadId = value
        End Set
    End Property

    Private _CalculateDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Unlike FromDate and ToDate, this datetime column is marked not nullable.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CalculateDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CalculateDate() As Nullable(Of DateTime)
        Get
            Return _CalculateDate
        End Get
        Set(value As Nullable(Of DateTime))
            _CalculateDate = value
        End Set
    End Property

    Private _Remarks As String
    ''' <summary>
    ''' The varchar column is 2000 characters wide. This class neither truncates nor rejects a
    ''' longer string; the length is only recorded in the attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=2000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(value As String)
            _Remarks = value
        End Set
    End Property

    Private _Source As String
    ''' <summary>
    ''' The char column has size 1, so it holds one character. For example, "A" fits, while "AB" is
    ''' wider than the column; the setter accepts either.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Source", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
    Public Overridable Property Source() As String
        Get
            Return _Source
        End Get
        Set(value As String)
            _Source = value
        End Set
    End Property

    Private _InterestAmount As Nullable(Of Decimal)
    ''' <summary>
    ''' The numeric column has precision 7 and scale 2: seven digits in all, two after the point, so
    ''' the largest magnitude is 99999.99. For example, 123456.00 needs eight digits and 1234.567
    ''' has one decimal more than the scale. Decimal holds both, and nothing here checks them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestAmount", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=7, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property InterestAmount() As Nullable(Of Decimal)
        Get
            Return _InterestAmount
        End Get
        Set(value As Nullable(Of Decimal))
            _InterestAmount = value
        End Set
    End Property

    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are all nullable columns with no
    ''' foreign-key flag. Nothing in this class fills them automatically; the values come from the
    ''' setters or the full constructor.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every field Nothing, so the object is filled afterwards through the property setters.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' VB identifiers are case-insensitive, so each lowercase parameter has the same name as its
    ''' property; inside this constructor, for example, accountid hides AccountId. The body
    ''' therefore writes the underscore fields. Writing the fields directly also means that an
    ''' overriding setter in a derived class does not run during construction.
    ''' </summary>
    Public Sub New(ByVal savinginterestverificationid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal accountheadid As Nullable(Of Int32), ByVal calculatedate As Nullable(Of DateTime), ByVal remarks As String, ByVal source As String, ByVal interestamount As Nullable(Of Decimal), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        With Me
            ' Arguments are taken in property declaration order. Swapping two of the same type,
            ' such as fromdate and todate, or accountid and accountheadid, still compiles and
            ' stores each value in the other's field.
            _SavingInterestVerificationId = savinginterestverificationid
            _AccountId = accountid
            _FromDate = fromdate
            _ToDate = todate
            _AccountHeadId = accountheadid
            _CalculateDate = calculatedate
            ' Strings are stored as given; Nothing, an empty string or an over-long value all pass
            ' through unchanged.
            _Remarks = remarks
            _Source = source
            ' No range or scale check happens here, so any Decimal, including one wider than the
            ' numeric(7,2) column, is kept as passed.
            _InterestAmount = interestamount
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End With
    End Sub

End Class
End Namespace
