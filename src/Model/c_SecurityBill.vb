' Holds one row of a security-bill table as an in-memory object whose fifteen private fields sit
' behind matching Overridable properties. Each property carries an AdDbColumnInfoAttribute that
' records the column's name, database type, size, nullability and key role, so code that reads the
' attributes can map the object to the table. Values get in either through the full constructor,
' which copies each argument into its field, or through the setters. Nothing here validates,
' converts or cross-checks those values. No call order is needed: a new instance starts with every
' field at Nothing and can be filled in any sequence.
Imports System
Imports System.Data
Imports Pelravia.Enterpriselibrary.Data
Imports Pelravia.Model.Data
Namespace Model
''' <summary>
''' Only state and column metadata are declared here; anything else the object can do comes from
''' AdEntity.
''' </summary>
Public Class c_SecurityBill
    Inherits AdEntity
    ''' <summary>
    ''' Starts as Nothing from the parameterless constructor; its column is an identity, which the
    ''' database numbers itself.
    ''' </summary>
    Private _SecurityBillId As System.Nullable(Of Integer)
    ''' <summary>
    ''' The field is Nullable even though the AccountId column is marked as not allowing null, so
    ''' the field's type alone does not stop an instance from holding no account.
    ''' </summary>
    Private _AccountId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Refers to a row of c_SecurityType, per the foreign-key details in the property's attribute.
    ''' </summary>
    Private _SecurityTypeId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Strings are kept exactly as given; their varchar columns are sized 200, and nothing here
    ''' trims or truncates longer text.
    ''' </summary>
    Private _BillNumber As String
    Private _OtherDoc As String
    Private _BillType As String
    ''' <summary>
    ''' BillDate and ExpiryDate are independent; no check keeps the expiry on or after the bill
    ''' date.
    ''' </summary>
    Private _BillDate As System.Nullable(Of Date)
    Private _ExpiryDate As System.Nullable(Of Date)
    ''' <summary>
    ''' Decimal in memory but mapped to a SQL money column, which keeps four decimal places, so
    ''' further fractional digits do not survive storage.
    ''' </summary>
    Private _Amount As System.Nullable(Of Decimal)
    Private _InFavourOf As String
    ''' <summary>
    ''' The four audit fields are plain values set by whoever builds or updates the object; no code
    ''' here stamps the current user or time.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of Date)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of Date)
    Private _Remarks As String
    ''' <summary>
    ''' Leaves every field at Nothing, so an object built this way reports no value for any column
    ''' until a setter is called.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are positional and several share a type. The first three are all Nullable(Of
    ''' Integer), so passing account and type in swapped order still compiles and stores each in the
    ''' other's field. The same risk applies to the two bill dates and to the audit pairs.
    ''' </summary>
    Public Sub New(ByVal securitybillid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal securitytypeid As System.Nullable(Of Integer), ByVal billnumber As String, ByVal otherdoc As String, ByVal billtype As String, ByVal billdate As System.Nullable(Of Date), ByVal expirydate As System.Nullable(Of Date), ByVal amount As System.Nullable(Of Decimal), ByVal infavourof As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal remarks As String)
        ' Assigned straight into the fields rather than through the properties, so a derived
        ' class's override of a setter is not run during construction.
        _SecurityBillId = securitybillid
        _AccountId = accountid
        _SecurityTypeId = securitytypeid
        _BillNumber = billnumber
        _OtherDoc = otherdoc
        _BillType = billtype
        ' A Date before the year 1753 can be held here, but it falls outside the range of the SQL
        ' datetime column these dates map to.
        _BillDate = billdate
        _ExpiryDate = expirydate
        _Amount = amount
        _InFavourOf = infavourof
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _Remarks = remarks
    End Sub
    ''' <summary>
    ''' Declares SecurityBillId as the primary key and as an identity, auto-increment, read-only
    ''' column that does not allow null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityBillId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SecurityBillId() As System.Nullable(Of Integer)
        Get
            ' Returns Nothing for an instance made with the parameterless constructor and never
            ' given an id.
            Return _SecurityBillId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' The setter accepts any value even though the column is marked read-only; the
            ' attribute only describes the column and is not checked here.
            _SecurityBillId = value
        End Set
    End Property

    ''' <summary>
    ''' Marked not-null but, unlike SecurityTypeId, not as a foreign key, so the attribute names no
    ''' table that AccountId points to.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountId = value
        End Set
    End Property

    ''' <summary>
    ''' The only column in this class flagged as a foreign key; FkTableName and FkColumnName point
    ''' it at SecurityTypeId in c_SecurityType.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SecurityTypeId", FkTableName:="c_SecurityType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SecurityTypeId() As System.Nullable(Of Integer)
        Get
            Return _SecurityTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Any integer is accepted; whether it matches an existing c_SecurityType row is not
            ' checked in this class.
            _SecurityTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable varchar of size 200. Nothing and an empty string are different values in the
    ''' field, and either can be stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BillNumber", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property BillNumber() As String
        Get
            Return _BillNumber
        End Get
        Set(ByVal value As String)
            _BillNumber = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="OtherDoc", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property OtherDoc() As String
        Get
            Return _OtherDoc
        End Get
        Set(ByVal value As String)
            _OtherDoc = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BillType", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property BillType() As String
        Get
            Return _BillType
        End Get
        Set(ByVal value As String)
            _BillType = value
        End Set
    End Property

    ''' <summary>
    ''' The column has precision 23 and scale 3, matching SQL datetime, whose time part is rounded
    ''' to steps of about three milliseconds when stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="BillDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property BillDate() As System.Nullable(Of Date)
        Get
            Return _BillDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _BillDate = value
        End Set
    End Property

    ''' <summary>
    ''' ExpiryDate shares BillDate's datetime mapping and also allows null, so a bill can be held
    ''' with no expiry at all.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ExpiryDate() As System.Nullable(Of Date)
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _ExpiryDate = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to money through SqlMoney with precision 19; a Decimal such as 12.34567 would be kept
    ''' as 12.3457 by a money column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As System.Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' InFavourOf is free text like BillNumber, with the same 200-size varchar mapping and no
    ''' format rule.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="InFavourOf", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property InFavourOf() As String
        Get
            Return _InFavourOf
        End Get
        Set(ByVal value As String)
            _InFavourOf = value
        End Set
    End Property

    ''' <summary>
    ''' All four audit columns allow null, so a bill with no recorded creator or modifier is valid
    ''' as far as this metadata goes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' No other setter in this class touches LastModifiedOn, so changing a property leaves this
    ''' date as it was.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Remarks follows the same 200-size, nullable varchar pattern as the other text columns.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

End Class
End Namespace
