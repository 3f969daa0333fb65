' Holds one row of a deposit-ins head setting table, which pairs an account head with a print
' order and carries created and modified audit values. Each property reads and writes a Nullable
' backing field. Each property also carries an AdDbColumnInfo attribute that records its column
' name, key role and database type. No member validates input, so values pass unchanged between
' the constructor, the properties and the fields.
Imports Pelravia.Bank.Model

Namespace Model
Public Class d_DepositInsHeadSetting
    Inherits AdEntity

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, so an object built this way holds no values until its properties
    ''' are set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly rather than through the properties, so a derived class's
    ''' override of a property setter is not called here. The seven arguments map in order to the
    ''' seven columns.
    ''' </summary>
    Public Sub New(ByVal depositinsheadsettingid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal printorder As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of Date))
        _DepositInsHeadSettingId = depositinsheadsettingid
        _AccountHeadId = accountheadid
        _PrintOrder = printorder
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region


#Region "Public Properties"

    ''' <summary>
    ''' Marked as primary key, identity and read-only, so the database supplies this value. The
    ''' setter still accepts any value on the object, and a new, unsaved object holds Nothing here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnSize:=4, ColumnName:="DepositInsHeadSettingId", DataType:=GetType(Int32), CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, IsPrimaryKey:=True, IsIdentity:=True, IsAutoIncrement:=True, IsReadOnly:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property DepositInsHeadSettingId() As Nullable(Of Int32)
        Get
            Return _DepositInsHeadSettingId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _DepositInsHeadSettingId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to the AccountHeadId column of g_AccountHead. Like PrintOrder, this column has
    ''' no AllowDbNull flag, unlike the four audit columns.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnSize:=4, ColumnName:="AccountHeadId", DataType:=GetType(Int32), CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, IsForeignKey:=True, FkTableName:="g_AccountHead", FkColumnName:="AccountHeadId", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AccountHeadId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here checks the range of this value or looks for duplicates, so two settings may
    ''' hold the same print order.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnSize:=4, ColumnName:="PrintOrder", DataType:=GetType(Int32), CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property PrintOrder() As Nullable(Of Int32)
        Get
            Return _PrintOrder
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _PrintOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy store an Int32 identifier rather than a name. They, like both
    ''' date columns, allow database nulls.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnSize:=4, ColumnName:="CreatedBy", DataType:=GetType(Int32), CoreDbType:="int", AllowDbNull:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a SQL datetime column, so stored values are limited to SqlDateTime's range and
    ''' resolution rather than the full precision of a .NET Date.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnSize:=8, ColumnName:="CreatedOn", DataType:=GetType(DateTime), CoreDbType:="datetime", AllowDbNull:=True, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnSize:=4, ColumnName:="LastModifiedBy", DataType:=GetType(Int32), CoreDbType:="int", AllowDbNull:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnSize:=8, ColumnName:="LastModifiedOn", DataType:=GetType(DateTime), CoreDbType:="datetime", AllowDbNull:=True, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region


#Region "Private Fields"

    ''' <summary>
    ''' Nothing in a field means no value was set or the column was null, so code must check
    ''' HasValue before reading Value.
    ''' </summary>
    Private _DepositInsHeadSettingId As Nullable(Of Int32)
    Private _AccountHeadId As Nullable(Of Int32)
    Private _PrintOrder As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of Date)

#End Region

End Class
End Namespace
