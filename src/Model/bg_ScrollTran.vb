' Holds one record tied to an x_Scroll row, a g_AccountHead row and optionally a b_Account row,
' carrying a type code and an amount as nullable fields. Each field is exposed through an
' Overridable property whose attribute describes the database column it maps to. The object is
' filled either by the parameterless constructor plus property sets or by the full constructor,
' and neither path enforces the declared column rules. It shares the ScrollId foreign key to
' x_Scroll with bg_RevokeTran.
Imports System
Imports Pelravia.Bank.Validators

Namespace Model
Public Class bg_ScrollTran
		Inherits AdEntity


#Region "Class Level Variables"


    ''' <summary>
    ''' Primary key; it remains Nothing on a new object until assigned, because nothing here
    ''' generates it.
    ''' </summary>
    Private _BGScrollTranId As Nullable(Of Int32)

    Private _ScrollId As Nullable(Of Int32)

    Private _AccountHeadId As Nullable(Of Int32)

    ''' <summary>
    ''' The only nullable foreign key in the class. A record can name an account head without naming
    ''' a specific account.
    ''' </summary>
    Private _AccountId As Nullable(Of Int32)

    ''' <summary>
    ''' Not-null integer whose allowed values are not defined in this class; any Int32 is accepted.
    ''' </summary>
    Private _TransactionType As Nullable(Of Int32)

    ''' <summary>
    ''' Not null in the column, yet Nothing here. The sign and range of the amount are not checked,
    ''' so zero or negative values pass through.
    ''' </summary>
    Private _Amount As Nullable(Of Decimal)

    Private _CreatedBy As Nullable(Of Int32)

    Private _CreatedOn As Nullable(Of DateTime)

    Private _LastModifiedBy As Nullable(Of Int32)

    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Class Property Declarations"


    ''' <summary>
    ''' Flagged identity, auto-increment, primary key and read-only, so attribute consumers treat
    ''' the value as database-supplied. The setter itself accepts any value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BGScrollTranId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property BGScrollTranId() As Nullable(Of Int32)
        Get

            Return _BGScrollTranId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _BGScrollTranId = value

        End Set
    End Property

    ''' <summary>
    ''' Not-null foreign key to ScrollId in x_Scroll. The setter does not check that the scroll
    ''' exists or that the value is present.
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
    ''' Not-null foreign key to AccountHeadId in g_AccountHead; the setter checks neither its
    ''' presence nor the existence of the referenced row.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get

            Return _AccountHeadId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _AccountHeadId = value

        End Set
    End Property

    ''' <summary>
    ''' Foreign key to AccountId in b_Account with AllowDbNull set to True, so Nothing is valid both
    ''' here and in storage.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get

            Return _AccountId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _AccountId = value

        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property TransactionType() As Nullable(Of Int32)
        Get

            Return _TransactionType

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _TransactionType = value

        End Set
    End Property

    ''' <summary>
    ''' Mapped to SQL money with precision 19. Digits beyond the fourth decimal place held in this
    ''' Decimal are not kept by the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property Amount() As Nullable(Of Decimal)
        Get

            Return _Amount

        End Get
        Set(ByVal value As Nullable(Of Decimal))

            _Amount = value

        End Set
    End Property

    ''' <summary>
    ''' The creator columns are not null, while the LastModified pair below is nullable. An unedited
    ''' record can carry Nothing in both of those fields.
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
    ''' Nullable; it is not tied to LastModifiedOn by any check, so either can be set without the
    ''' other.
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
    ''' Leaves all fields Nothing, so the not-null columns must be set through the properties before
    ''' use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Parameters mirror the field order. Seven of them are Nullable(Of Int32), so misordering ids,
    ''' such as scrollid1 and accountheadid1, compiles and silently fills the wrong fields.
    ''' </summary>
    Public Sub New(ByVal bgscrolltranid1 As Nullable(Of Int32), ByVal scrollid1 As Nullable(Of Int32), ByVal accountheadid1 As Nullable(Of Int32), ByVal accountid1 As Nullable(Of Int32), ByVal transactiontype1 As Nullable(Of Int32), ByVal amount1 As Nullable(Of Decimal), ByVal createdby1 As Nullable(Of Int32), ByVal createdon1 As Nullable(Of DateTime), ByVal lastmodifiedby1 As Nullable(Of Int32), ByVal lastmodifiedon1 As Nullable(Of DateTime))
        ' Base construction completes before any field below is assigned.
        MyBase.New()

        ' The fields are written directly, bypassing the Overridable properties, so setter
        ' overrides in a derived class do not run for constructor arguments.
        _BGScrollTranId = bgscrolltranid1

        _ScrollId = scrollid1

        _AccountHeadId = accountheadid1

        _AccountId = accountid1

        _TransactionType = transactiontype1

        _Amount = amount1

        _CreatedBy = createdby1

        _CreatedOn = createdon1

        _LastModifiedBy = lastmodifiedby1

        _LastModifiedOn = lastmodifiedon1

    End Sub
#End Region

End Class
End Namespace
