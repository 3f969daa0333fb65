' Holds one general-ledger configuration row as ten nullable fields, each exposed through an
' Overridable property that passes the value in and out unchanged. Every property carries an
' AdDbColumnInfo attribute describing its database column: type, size, nullability, key, identity
' and foreign-key flags. Values arrive through the full constructor or the setters, and no
' property validates, converts or affects another. Five account-head ids reference
' g_AccountHead.AccountHeadId; the other fields are the identity key and created/modified audit
' columns.
Namespace Model
Public Class b_GLConfiguration
         #Region "Properties"
        ''' <summary>
        ''' Integer? lets an object exist with no key, which is the state of a row whose identity
        ''' value has not yet been produced by the database.
        ''' </summary>
        Private _GLConfigurationId as Integer?
        Private _CashHeadId as Integer?
        Private _ProfitHeadId as Integer?
        Private _AdjustedCashHeadId as Integer?
        Private _OpeningCashHeadId as Integer?
        Private _LossHeadId as Integer?
        Private _CreatedBy as Integer?
        Private _CreatedOn as DateTime?
        Private _LastModifiedBy as Integer?
        Private _LastModifiedOn as DateTime?
        ''' <summary>
        ''' Leaves all ten fields as Nothing, because nullable fields start with no value.
        ''' </summary>
        Public Sub New()
        End Sub 
 
        ''' <summary>
        ''' Copies each argument into its field with no checks, so Nothing is accepted even for
        ''' CashHeadId, ProfitHeadId and LossHeadId, whose attributes set AllowDbNull false;
        ''' nullability is described by the attributes, not enforced here.
        ''' </summary>
        Public Sub New(byval glconfigurationid as Integer?,byval cashheadid as Integer?,byval profitheadid as Integer?,byval adjustedcashheadid as Integer?,byval openingcashheadid as Integer?,byval lossheadid as Integer?,byval createdby as Integer?,byval createdon as DateTime?,byval lastmodifiedby as Integer?,byval lastmodifiedon as DateTime?)
            _GLConfigurationId = glconfigurationid
            _CashHeadId = cashheadid
            _ProfitHeadId = profitheadid
            _AdjustedCashHeadId = adjustedcashheadid
            _OpeningCashHeadId = openingcashheadid
            _LossHeadId = lossheadid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
#Region "Primary Key"
''' <summary>
''' The attribute marks this column as identity, auto-increment and read-only, yet the property
''' keeps a public setter, so those flags are metadata for whatever reads the attribute rather than
''' limits inside this class.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="GLConfigurationId", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
IsIdentity:=True, IsAutoIncrement:=True, IsPrimaryKey:=True, IsReadOnly:=True, _
IsForeignKey:=false, NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property GLConfigurationId() As Integer?
Get
Return _GLConfigurationId
End Get
Set
_GLConfigurationId = value
End Set
End Property
#End Region
#Region "Foreign Key"
''' <summary>
''' A required (AllowDbNull false) reference to g_AccountHead.AccountHeadId; NumericScale 255 is the
''' value SQL Server schema metadata reports for integer columns, where scale does not apply.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="CashHeadId", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", _
NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CashHeadId() As Integer?
Get
Return _CashHeadId
End Get
Set
_CashHeadId = value
End Set
End Property
#End Region
#Region "Foreign Key"
''' <summary>
''' Like CashHeadId, this head is required and points at g_AccountHead.AccountHeadId.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="ProfitHeadId", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", _
NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ProfitHeadId() As Integer?
Get
Return _ProfitHeadId
End Get
Set
_ProfitHeadId = value
End Set
End Property
#End Region
#Region "Foreign Key"
''' <summary>
''' Unlike the cash, profit and loss heads, this account-head reference allows DbNull, so Nothing
''' here is a valid stored value.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="AdjustedCashHeadId", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", _
NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AdjustedCashHeadId() As Integer?
Get
Return _AdjustedCashHeadId
End Get
Set
_AdjustedCashHeadId = value
End Set
End Property
#End Region
#Region "Foreign Key"
''' <summary>
''' Also optional; both the adjusted and the opening cash heads may be left as Nothing and still map
''' to a NULL column.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="OpeningCashHeadId", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", _
NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property OpeningCashHeadId() As Integer?
Get
Return _OpeningCashHeadId
End Get
Set
_OpeningCashHeadId = value
End Set
End Property
#End Region
#Region "Foreign Key"
''' <summary>
''' Required like the cash and profit heads, giving three mandatory and two optional references to
''' g_AccountHead.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="LossHeadId", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", _
NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LossHeadId() As Integer?
Get
Return _LossHeadId
End Get
Set
_LossHeadId = value
End Set
End Property
#End Region
#Region "Columns"
''' <summary>
''' The audit columns all allow DbNull; nothing in this class fills them, so they hold whatever the
''' caller sets.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="CreatedBy", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=false, NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Integer?
Get
Return _CreatedBy
End Get
Set
_CreatedBy = value
End Set
End Property
#End Region
#Region "Columns"
''' <summary>
''' Maps to SQL datetime (precision 23, scale 3), which rounds fractional seconds to steps of .000,
''' .003 or .007, so a value read back can differ slightly from the DateTime that was set.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.DateTime, "", _
ColumnName:="CreatedOn", _
ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=false, NumericPrecision:=23, NumericScale:=3, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As DateTime?
Get
Return _CreatedOn
End Get
Set
_CreatedOn = value
End Set
End Property
#End Region
#Region "Columns"
''' <summary>
''' The id of the last modifier, stored as a nullable int with the same column description as
''' CreatedBy.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.Int32, "", _
ColumnName:="LastModifiedBy", _
ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=false, NumericPrecision:=10, NumericScale:=255, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Integer?
Get
Return _LastModifiedBy
End Get
Set
_LastModifiedBy = value
End Set
End Property
#End Region
#Region "Columns"
''' <summary>
''' Subject to the same datetime rounding as CreatedOn; setting it does not update LastModifiedBy,
''' so callers must keep the two in step themselves.
''' </summary>
<AdDbColumnInfo(System.Data.DbType.DateTime, "", _
ColumnName:="LastModifiedOn", _
ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
IsIdentity:=false, IsAutoIncrement:=false, IsPrimaryKey:=false, IsReadOnly:=false, _
IsForeignKey:=false, NumericPrecision:=23, NumericScale:=3, _
ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As DateTime?
Get
Return _LastModifiedOn
End Get
Set
_LastModifiedOn = value
End Set
End Property
#End Region
#End Region
   
End Class
End Namespace
