Imports System.Data.SqlTypes
Imports Pelravia.Utilities.DataAnnotations
Imports Pelravia.Utilities.Collections
Imports Pelravia.Utilities.Data
Imports AdDataAccessComponent

Namespace Model
''' <summary>
'''Class Entity.
''' </summary>
''' <remarks>
''' 
''' Class Entity should map with table in database.
''' 
''' Class Entity is responsible for 
''' 
''' * represents single row in database table. 
''' * it should have reference of tradingratecardid|currencyid|fromdate|todate|modeoftransaction|sellingratevalue|buyingratevalue|createdby|createdon|lastmodifiedby|lastmodifiedon|passedby|passedon
''' </remarks>
Public Class tr_TradingRateCard
    Inherits AdEntity
#Region "Default constructor"
    ''' <summary>
    ''' A default constructor
    '''</summary>
    Public Sub New()
    End Sub

#End Region
#Region "One to one constructor"
    ''' <summary>
    ''' A consturctor to represent one row of the database table tr_TradingRateCard
    '''</summary>
    '''<param name="tradingratecardid">tradingratecardid of tr_TradingRateCard </param>
    '''<param name="currencyid">currencyid of tr_TradingRateCard </param>
    '''<param name="fromdate">fromdate of tr_TradingRateCard </param>
    '''<param name="todate">todate of tr_TradingRateCard </param>
    '''<param name="modeoftransaction">modeoftransaction of tr_TradingRateCard </param>
    '''<param name="sellingratevalue">sellingratevalue of tr_TradingRateCard </param>
    '''<param name="buyingratevalue">buyingratevalue of tr_TradingRateCard </param>
    '''<param name="createdby">createdby of tr_TradingRateCard </param>
    '''<param name="createdon">createdon of tr_TradingRateCard </param>
    '''<param name="lastmodifiedby">lastmodifiedby of tr_TradingRateCard </param>
    '''<param name="lastmodifiedon">lastmodifiedon of tr_TradingRateCard </param>
    '''<param name="passedby">passedby of tr_TradingRateCard </param>
    '''<param name="passedon">passedon of tr_TradingRateCard </param>
    Public Sub New(ByVal tradingratecardid As Nullable(Of System.Int32), ByVal currencyid As Nullable(Of System.Int32), ByVal fromdate As Nullable(Of System.DateTime), ByVal todate As Nullable(Of System.DateTime), ByVal modeoftransaction As Nullable(Of System.Int32), ByVal sellingratevalue As Nullable(Of System.Decimal), ByVal buyingratevalue As Nullable(Of System.Decimal), ByVal createdby As Nullable(Of System.Int32), ByVal createdon As Nullable(Of System.DateTime), ByVal lastmodifiedby As Nullable(Of System.Int32), ByVal lastmodifiedon As Nullable(Of System.DateTime), ByVal passedby As Nullable(Of System.Int32), ByVal passedon As Nullable(Of System.DateTime))
        ' Arguments are taken in column order and copied as given, with no checks. Several
        ' neighbours share a type, such as sellingratevalue and buyingratevalue or createdby and
        ' lastmodifiedby. Passing two of them in swapped order still compiles and stores the wrong
        ' values.
        Me._TradingRateCardId = tradingratecardid
        Me._CurrencyId = currencyid
        ' Nothing here requires fromdate to fall on or before todate, and either may be Nothing. A
        ' caller can therefore build a row with an open, empty or reversed date range.
        Me._FromDate = fromdate
        Me._ToDate = todate
        Me._ModeOfTransaction = modeoftransaction
        Me._SellingRateValue = sellingratevalue
        Me._BuyingRateValue = buyingratevalue
        ' The audit fields are stored only as passed. This constructor does not fill CreatedOn or
        ' LastModifiedOn from the clock, so a Nothing argument stays Nothing.
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._PassedBy = passedby
        Me._PassedOn = passedon
    End Sub

#End Region
#Region "Public Properties"
    ''' <summary>
    ''' Get or Set TradingRateCardId.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: False
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TradingRateCardId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TradingRateCardId() As Nullable(Of System.Int32)
        Get

            ' This is Nothing on a row built with the default constructor. The column attribute
            ' marks it as the identity primary key and read-only, so the database generates the
            ' number.
            Return _TradingRateCardId

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            ' The setter accepts any value, including Nothing, even though the column is marked
            ' non-null and read-only.
            _TradingRateCardId = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set CurrencyId.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: False
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CurrencyId() As Nullable(Of System.Int32)
        Get

            ' This returns Nothing until it is set, yet the column is declared not null. The
            ' database rejects a row saved without a currency.
            Return _CurrencyId

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            ' The value must match a CurrencyId in g_Currency, as the foreign key in the column
            ' attribute declares.
            _CurrencyId = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set FromDate.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property FromDate() As Nullable(Of System.DateTime)
        Get

            Return _FromDate

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            ' SQL datetime covers only the years 1753 to 9999 and rounds to steps of about 3 ms.
            ' DateTime.MinValue cannot be saved, and a value read back may differ in its last
            ' milliseconds.
            _FromDate = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set ToDate.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ToDate() As Nullable(Of System.DateTime)
        Get

            Return _ToDate

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            ' The same datetime limits as FromDate apply. The time part is kept, so 10 March 00:00
            ' as an end date excludes the rest of that day.
            _ToDate = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set ModeOfTransaction.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ModeOfTransaction", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ModeOfTransaction() As Nullable(Of System.Int32)
        Get

            ' This is a plain integer with no foreign key in its attribute, so no table constrains
            ' which values are accepted.
            Return _ModeOfTransaction

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _ModeOfTransaction = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set SellingRateValue.
    ''' </summary>
    ''' <value>Type : <see cref="System.Decimal"></see></value>
    ''' <remarks>
    ''' DbType : Decimal
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="SellingRateValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property SellingRateValue() As Nullable(Of System.Decimal)
        Get

            Return _SellingRateValue

        End Get
        Set(ByVal value As Nullable(Of System.Decimal))

            ' The money column keeps four decimal places, so a rate of 83.123456 is stored as
            ' 83.1235. Decimal values beyond about 922 trillion in either direction do not fit.
            _SellingRateValue = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set BuyingRateValue.
    ''' </summary>
    ''' <value>Type : <see cref="System.Decimal"></see></value>
    ''' <remarks>
    ''' DbType : Decimal
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="BuyingRateValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property BuyingRateValue() As Nullable(Of System.Decimal)
        Get

            Return _BuyingRateValue

        End Get
        Set(ByVal value As Nullable(Of System.Decimal))

            ' The same money limits as SellingRateValue apply. This class does not compare the two
            ' rates with each other.
            _BuyingRateValue = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set CreatedBy.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of System.Int32)
        Get

            Return _CreatedBy

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            ' This holds a user number only. The attribute declares no foreign key, so any integer
            ' is accepted.
            _CreatedBy = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set CreatedOn.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get

            Return _CreatedOn

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            ' The same datetime range and rounding as FromDate apply to this and the other audit
            ' dates.
            _CreatedOn = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set LastModifiedBy.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of System.Int32)
        Get

            Return _LastModifiedBy

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _LastModifiedBy = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set LastModifiedOn.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get

            Return _LastModifiedOn

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            _LastModifiedOn = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set PassedBy.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassedBy() As Nullable(Of System.Int32)
        Get

            Return _PassedBy

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            ' PassedBy and PassedOn are set independently. This class does not keep them both set
            ' or both Nothing.
            _PassedBy = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set PassedOn.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property PassedOn() As Nullable(Of System.DateTime)
        Get

            Return _PassedOn

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            _PassedOn = value

        End Set
    End Property
#End Region
#Region "Columns private viriabels"
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _TradingRateCardId As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _CurrencyId As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _FromDate As Nullable(Of System.DateTime)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _ToDate As Nullable(Of System.DateTime)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _ModeOfTransaction As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _SellingRateValue As Nullable(Of System.Decimal)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _BuyingRateValue As Nullable(Of System.Decimal)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _CreatedBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _CreatedOn As Nullable(Of System.DateTime)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _LastModifiedBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of System.DateTime)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _PassedBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _PassedOn As Nullable(Of System.DateTime)
#End Region
End Class
End Namespace
