' Holds one record linked to a bg_Issue row and an x_Scroll row as fifteen nullable fields, each
' exposed through an Overridable property whose attribute describes the matching database column:
' its name, SQL type, size, nullability, key flags and foreign-key target. A caller fills the
' object either with the parameterless constructor followed by property sets, or with the full
' constructor, which writes every field in one call. Neither path checks a value against the
' column rules the attributes declare. Adding or changing a column therefore means editing the
' field, the property with its attribute, and the constructor parameter list together.
Imports System
Imports Pelravia.Bank.Validators

Namespace Model
Public Class bg_RevokeTran
		Inherits AdEntity


#Region "Class Level Variables"


    ''' <summary>
    ''' Primary key of the record; it stays Nothing on a new object until it is assigned, because
    ''' nothing in this class produces a value for it.
    ''' </summary>
    Private _BGRevokeTranId As Nullable(Of Int32)

    Private _BGIssueId As Nullable(Of Int32)

    ''' <summary>
    ''' The column is declared not null, yet Nothing is a legal value here, so an unset date is only
    ''' caught outside this class.
    ''' </summary>
    Private _RevokeDate As Nullable(Of DateTime)

    Private _DocRefNo As String

    Private _Remarks As String

    ''' <summary>
    ''' Plain integer with no allowed set defined in this class; any Int32, including negatives, is
    ''' accepted.
    ''' </summary>
    Private _RevokeStatus As Nullable(Of Int32)

    Private _StatusRemarks As String

    ''' <summary>
    ''' This field, the amount and the details are all nullable columns, so a record can exist with
    ''' no payment information at all.
    ''' </summary>
    Private _PaymentDate As Nullable(Of DateTime)

    Private _PaymentAmount As Nullable(Of Decimal)

    Private _PaymentDetails As String

    Private _ScrollId As Nullable(Of Int32)

    Private _CreatedBy As Nullable(Of Int32)

    Private _CreatedOn As Nullable(Of DateTime)

    Private _LastModifiedBy As Nullable(Of Int32)

    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Class Property Declarations"


    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only,
    ''' which tells code that reads the attribute that the database supplies the value. The setter
    ''' still accepts any value, so the read-only flag is metadata only and is not enforced here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BGRevokeTranId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property BGRevokeTranId() As Nullable(Of Int32)
        Get

            Return _BGRevokeTranId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _BGRevokeTranId = value

        End Set
    End Property

    ''' <summary>
    ''' The foreign key points at BGIssueId in bg_Issue, and the column disallows nulls. The setter
    ''' does not check that the referenced row exists or that the value is present, so both rules
    ''' hold only once the row reaches the database.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BGIssueId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BGIssueId", FkTableName:="bg_Issue", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property BGIssueId() As Nullable(Of Int32)
        Get

            Return _BGIssueId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _BGIssueId = value

        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="RevokeDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property RevokeDate() As Nullable(Of DateTime)
        Get

            Return _RevokeDate

        End Get
        Set(ByVal value As Nullable(Of DateTime))

            _RevokeDate = value

        End Set
    End Property

    ''' <summary>
    ''' The column is varchar(100) and not null. The setter neither trims nor measures the string,
    ''' so a 120-character value or Nothing is stored here unchanged, and the limit applies only on
    ''' write.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="DocRefNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property DocRefNo() As String
        Get

            Return _DocRefNo

        End Get
        Set(ByVal value As String)

            _DocRefNo = value

        End Set
    End Property

    ''' <summary>
    ''' Optional text column up to 1000 characters; Nothing is a valid value both here and in the
    ''' column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Remarks() As String
        Get

            Return _Remarks

        End Get
        Set(ByVal value As String)

            _Remarks = value

        End Set
    End Property

    ''' <summary>
    ''' Not-null integer column. The property holds no meaning for the numbers, so any mapping from
    ''' value to state lives in the code that reads it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RevokeStatus", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property RevokeStatus() As Nullable(Of Int32)
        Get

            Return _RevokeStatus

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _RevokeStatus = value

        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="StatusRemarks", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property StatusRemarks() As String
        Get

            Return _StatusRemarks

        End Get
        Set(ByVal value As String)

            _StatusRemarks = value

        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime column, so leaving it Nothing is consistent with the stored row, unlike
    ''' the not-null RevokeDate.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PaymentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property PaymentDate() As Nullable(Of DateTime)
        Get

            Return _PaymentDate

        End Get
        Set(ByVal value As Nullable(Of DateTime))

            _PaymentDate = value

        End Set
    End Property

    ''' <summary>
    ''' Mapped to the SQL money type through SqlMoney with precision 19. Money keeps four decimal
    ''' places, so any digits past the fourth that this Decimal holds are not kept by the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="PaymentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property PaymentAmount() As Nullable(Of Decimal)
        Get

            Return _PaymentAmount

        End Get
        Set(ByVal value As Nullable(Of Decimal))

            _PaymentAmount = value

        End Set
    End Property

    ''' <summary>
    ''' Optional text column with the same 1000-character limit as the remarks; it is not checked on
    ''' set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="PaymentDetails", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property PaymentDetails() As String
        Get

            Return _PaymentDetails

        End Get
        Set(ByVal value As String)

            _PaymentDetails = value

        End Set
    End Property

    ''' <summary>
    ''' Not-null foreign key to ScrollId in x_Scroll, the same table that bg_ScrollTran references.
    ''' That shared key is the only link between the two classes visible here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ScrollId", FkTableName:="x_Scroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property ScrollId() As Nullable(Of Int32)
        Get

            Return _ScrollId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _ScrollId = value

        End Set
    End Property

    ''' <summary>
    ''' The creator columns are not null, while the two LastModified columns below allow nulls. A
    ''' record that has never been edited can therefore carry Nothing in both of them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get

            Return _CreatedBy

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _CreatedBy = value

        End Set
    End Property

    ''' <summary>
    ''' The datetime column is declared with scale 3. A DateTime with finer ticks set here keeps
    ''' them in memory but not in the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get

            Return _CreatedOn

        End Get
        Set(ByVal value As Nullable(Of DateTime))

            _CreatedOn = value

        End Set
    End Property

    ''' <summary>
    ''' The column allows nulls, unlike CreatedBy, so Nothing here means no modifier has been
    ''' recorded.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get

            Return _LastModifiedBy

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _LastModifiedBy = value

        End Set
    End Property

    ''' <summary>
    ''' Pairs with LastModifiedBy. The class does not force the two to be set together, so one can
    ''' be Nothing while the other has a value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get

            Return _LastModifiedOn

        End Get
        Set(ByVal value As Nullable(Of DateTime))

            _LastModifiedOn = value

        End Set
    End Property

#End Region

#Region "Class Constructor"

    ''' <summary>
    ''' Leaves every field Nothing, so each property must be set before the object meets the
    ''' not-null columns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Parameters follow the field order exactly. Several neighbours share a type, such as
    ''' bgissueid1 and scrollid1 or paymentdetails1 and remarks1, so swapping them compiles without
    ''' complaint and stores values in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal bgrevoketranid1 As Nullable(Of Int32), ByVal bgissueid1 As Nullable(Of Int32), ByVal revokedate1 As Nullable(Of DateTime), ByVal docrefno1 As String, ByVal remarks1 As String, ByVal revokestatus1 As Nullable(Of Int32), ByVal statusremarks1 As String, ByVal paymentdate1 As Nullable(Of DateTime), ByVal paymentamount1 As Nullable(Of Decimal), ByVal paymentdetails1 As String, ByVal scrollid1 As Nullable(Of Int32), ByVal createdby1 As Nullable(Of Int32), ByVal createdon1 As Nullable(Of DateTime), ByVal lastmodifiedby1 As Nullable(Of Int32), ByVal lastmodifiedon1 As Nullable(Of DateTime))
        ' Base construction runs first, so any state the base sets up exists before the fields
        ' below are written.
        MyBase.New()

        ' The fields are assigned directly rather than through the Overridable properties. A
        ' derived class that overrides a setter therefore does not see values passed in through
        ' this constructor.
        _BGRevokeTranId = bgrevoketranid1

        _BGIssueId = bgissueid1

        _RevokeDate = revokedate1

        _DocRefNo = docrefno1

        _Remarks = remarks1

        _RevokeStatus = revokestatus1

        _StatusRemarks = statusremarks1

        _PaymentDate = paymentdate1

        _PaymentAmount = paymentamount1

        _PaymentDetails = paymentdetails1

        _ScrollId = scrollid1

        _CreatedBy = createdby1

        _CreatedOn = createdon1

        _LastModifiedBy = lastmodifiedby1

        _LastModifiedOn = lastmodifiedon1

    End Sub
#End Region

End Class
End Namespace
