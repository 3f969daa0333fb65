' Holds one tr_Product row in memory: product type, name, an amount range, an interest calculation
' code, a premature flag and an effective date window, plus three who-and-when audit pairs. Data
' enters through the fifteen-argument constructor or the setters and is read back through the
' getters. No member compares or validates values, and no member depends on another. Column
' metadata for storage is declared per property by the AdDbColumnInfo attribute.
Namespace Model
'''<summary>
''' Object representation of tr_Product table that is Specified in Pelravia.Bank.Model DB
''' </summary>
Public Class tr_Product
	Inherits AdEntity

#Region " Member Variables "

    Private _ProductId As Int32?
    Private _ProductTypeId As Int32?
    Private _ProductName As String
    ''' <summary>
    ''' MinimumAmount and MaximumAmount are never compared here. A product with minimum 5000 and
    ''' maximum 1000 is held as given, so any ordering rule must be kept by callers.
    ''' </summary>
    Private _MinimumAmount As Decimal?
    Private _MaximumAmount As Decimal?
    ''' <summary>
    ''' Stored as a plain integer code. This class attaches no meaning to its values and does no
    ''' range check.
    ''' </summary>
    Private _InterestCalculationMethod As Int32?
    ''' <summary>
    ''' As a Boolean?, it has three states: True, False and Nothing. Nothing stands for a value that
    ''' was never set, as distinct from False.
    ''' </summary>
    Private _PrematuredAllowed As Boolean?
    ''' <summary>
    ''' EffectiveFrom and EffectiveTo form a date window. Neither their order nor whether a given
    ''' date falls inside them is checked anywhere in this class.
    ''' </summary>
    Private _EffectiveFrom As DateTime?
    Private _EffectiveTo As DateTime?
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?
    Private _PassedBy As Int32?
    Private _PassedOn As DateTime?

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves all fifteen fields at Nothing; callers fill them through the properties.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Arguments are assigned positionally to fields, bypassing the Overridable setters. Swapping
    ''' two same-typed arguments, such as the minimum and maximum amounts or the two effective
    ''' dates, compiles silently and stores them reversed.
    ''' </summary>
    Public Sub New( _
                ByVal productid As Int32?, _
                ByVal producttypeid As Int32?, _
                ByVal productname As String, _
                ByVal minimumamount As Decimal?, _
                ByVal maximumamount As Decimal?, _
                ByVal interestcalculationmethod As Int32?, _
                ByVal prematuredallowed As Boolean?, _
                ByVal effectivefrom As DateTime?, _
                ByVal effectiveto As DateTime?, _
                ByVal createdby As Int32?, _
                ByVal createdon As DateTime?, _
                ByVal lastmodifiedby As Int32?, _
                ByVal lastmodifiedon As DateTime?, _
                ByVal passedby As Int32?, _
                ByVal passedon As DateTime? _
                )

        _ProductId = productid
        _ProductTypeId = producttypeid
        _ProductName = productname
        _MinimumAmount = minimumamount
        _MaximumAmount = maximumamount
        _InterestCalculationMethod = interestcalculationmethod
        _PrematuredAllowed = prematuredallowed
        _EffectiveFrom = effectivefrom
        _EffectiveTo = effectiveto
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PassedBy = passedby
        _PassedOn = passedon
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Marked as the identity, auto-increment, read-only primary key, yet the setter accepts
    ''' anything. The Int32? type lets a product not yet stored carry Nothing as its id.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, IsIdentity:=True, IsAutoIncrement:=True, DataType:=GetType(Int32), IsPrimaryKey:=True, IsReadOnly:=True, NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="ProductId", AllowDbNull:=False, CoreDbType:="int")> _
    Public Overridable Property ProductId() As Int32?
        Get
            Return _ProductId
        End Get
        Set(ByVal value As Int32?)
            _ProductId = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike CurrencyId in tr_Holiday, this id is not flagged as a foreign key in its metadata,
    ''' and it may be null.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="ProductTypeId", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property ProductTypeId() As Int32?
        Get
            Return _ProductTypeId
        End Get
        Set(ByVal value As Int32?)
            _ProductTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata describes a non-null varchar of 50 characters. The setter applies no length
    ''' limit and does not reject Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnSize:=50, DataType:=GetType(String), NumericPrecision:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), ColumnName:="ProductName", AllowDbNull:=False, CoreDbType:="varchar")> _
    Public Overridable Property ProductName() As String
        Get
            Return _ProductName
        End Get
        Set(ByVal value As String)
            _ProductName = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata maps this to SQL Server money, which keeps four decimal places, while Decimal
    ''' here can hold more. Any rounding happens outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnSize:=8, DataType:=GetType(Decimal), NumericPrecision:=19, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlMoney), ColumnName:="MinimumAmount", AllowDbNull:=False, CoreDbType:="money")> _
    Public Overridable Property MinimumAmount() As Decimal?
        Get
            Return _MinimumAmount
        End Get
        Set(ByVal value As Decimal?)
            _MinimumAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Same money mapping and non-null metadata as MinimumAmount, though the property type allows
    ''' Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnSize:=8, DataType:=GetType(Decimal), NumericPrecision:=19, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlMoney), ColumnName:="MaximumAmount", AllowDbNull:=False, CoreDbType:="money")> _
    Public Overridable Property MaximumAmount() As Decimal?
        Get
            Return _MaximumAmount
        End Get
        Set(ByVal value As Decimal?)
            _MaximumAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Marked nullable in the metadata, so Nothing is a legitimate stored state for this code.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="InterestCalculationMethod", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property InterestCalculationMethod() As Int32?
        Get
            Return _InterestCalculationMethod
        End Get
        Set(ByVal value As Int32?)
            _InterestCalculationMethod = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata maps this to a SQL bit column that allows null, which matches the three-state
    ''' Boolean? property type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnSize:=1, DataType:=GetType(Boolean), NumericPrecision:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlBoolean), ColumnName:="PrematuredAllowed", AllowDbNull:=True, CoreDbType:="bit")> _
    Public Overridable Property PrematuredAllowed() As Boolean?
        Get
            Return _PrematuredAllowed
        End Get
        Set(ByVal value As Boolean?)
            _PrematuredAllowed = value
        End Set
    End Property

    ''' <summary>
    ''' Declared non-null in the metadata, so a product is described as always having a start date.
    ''' The property still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="EffectiveFrom", AllowDbNull:=False, CoreDbType:="datetime")> _
    Public Overridable Property EffectiveFrom() As DateTime?
        Get
            Return _EffectiveFrom
        End Get
        Set(ByVal value As DateTime?)
            _EffectiveFrom = value
        End Set
    End Property

    ''' <summary>
    ''' Also declared non-null, so the window is closed at both ends rather than open-ended. A value
    ''' before EffectiveFrom is not caught here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="EffectiveTo", AllowDbNull:=False, CoreDbType:="datetime")> _
    Public Overridable Property EffectiveTo() As DateTime?
        Get
            Return _EffectiveTo
        End Get
        Set(ByVal value As DateTime?)
            _EffectiveTo = value
        End Set
    End Property

    ''' <summary>
    ''' The audit columns from here on allow null in the metadata, matching their nullable property
    ''' types.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="CreatedBy", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Int32?)
            _CreatedBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="CreatedOn", AllowDbNull:=True, CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="LastModifiedBy", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="LastModifiedOn", AllowDbNull:=True, CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="PassedBy", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property PassedBy() As Int32?
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As Int32?)
            _PassedBy = value
        End Set
    End Property

    ''' <summary>
    ''' PassedOn pairs with PassedBy, just as CreatedOn and LastModifiedOn pair with their user ids.
    ''' This class does not keep any of these pairs in step.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="PassedOn", AllowDbNull:=True, CoreDbType:="datetime")> _
    Public Overridable Property PassedOn() As DateTime?
        Get
            Return _PassedOn
        End Get
        Set(ByVal value As DateTime?)
            _PassedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
