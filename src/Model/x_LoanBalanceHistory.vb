' A data holder for one loan balance history row: twelve nullable values, each exposed through an
' overridable property that carries AdDbColumnInfo metadata giving the column name, DbType, SQL
' type, nullability, key flags and default. Values come in either through the twelve-argument
' constructor, which copies its arguments straight into the private backing fields, or through the
' setters after the parameterless constructor. They go out only through the getters. No property
' validates, converts or raises notifications, and nothing in the class reads its own attribute
' metadata, so any code that persists these values has to apply nullability, defaults and
' read-only flags itself. State is per instance, and no call order is required.
Imports System

Imports Pelravia.Common
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. The backing
''' fields are Private, though, so an override can only reach the stored value through MyBase.
''' </summary>
Public Class x_LoanBalanceHistory

#Region "Public Constructor"
    ''' <summary>
    ''' Leaves every field Nothing. That includes PenalInterestRate and OdBalance, whose metadata
    ''' declares a default of 0. The default is not applied here, so reading either one right after
    ''' this constructor gives Nothing, not 0.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the arguments to the fields by position, with no checks, and accepts Nothing for any
    ''' of them. The types repeat: five Int32?, four Decimal? and three DateTime?. Passing balance
    ''' and interestrate in swapped order therefore compiles without complaint and silently stores
    ''' the wrong values. Note that odbalance comes last, after the audit arguments, not next to
    ''' balance.
    ''' </summary>
    Public Sub New(loanbalhistoryid As Nullable(Of Int32), accountheadid As Nullable(Of Int32), accountid As Nullable(Of Int32), balance As Nullable(Of Decimal), balancedate As Nullable(Of DateTime), interestrate As Nullable(Of Decimal), penalinterestrate As Nullable(Of Decimal), createdby As Nullable(Of Int32), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Int32), lastmodifiedon As Nullable(Of DateTime), odbalance As Nullable(Of Decimal))

        Me._LoanBalHistoryId = loanbalhistoryid
        Me._AccountHeadId = accountheadid
        Me._AccountId = accountid
        Me._Balance = balance
        Me._BalanceDate = balancedate
        Me._InterestRate = interestrate
        Me._PenalInterestRate = penalinterestrate
        Me._createdby = createdby
        Me._createdon = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        ' The constructor does not fill in createdon or LastModifiedOn. Whatever the caller
        ' passes, including Nothing, is stored as is.
        Me._OdBalance = odbalance

    End Sub

#End Region

#Region "Public Properties"


    ''' <summary>
    ''' The metadata marks this column as identity, auto-increment, primary key and read-only, with
    ''' AllowDbNull False. The setter below still accepts any value, including Nothing, so whatever
    ''' writes this object to the database must decide whether to send it or skip it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
            ColumnName:="LoanBalHistoryId", ColumnOrdinal:=0, ColumnSize:=4, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
            IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
            DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, _
            DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, _
            FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
            NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
            CoreDbType:="int")> _
     Public Overridable Property LoanBalHistoryId() As Nullable(Of Int32)
        Get
            Return _LoanBalHistoryId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LoanBalHistoryId = Value
        End Set
    End Property


    ''' <summary>
    ''' AccountHeadId and AccountId are both declared non-null int columns with IsForeignKey False
    ''' and no FkTableName. The metadata therefore records no link to another table, and nothing
    ''' here checks that the ids refer to existing rows.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
          ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, _
          IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
          IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
          DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
          DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
          FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
          NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
          CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AccountHeadId = Value
        End Set
    End Property


    ''' <summary>
    ''' Like AccountHeadId, AllowDbNull is False but the property type is nullable. A Nothing value
    ''' is only rejected, if at all, wherever the row is written.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
          ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, _
          IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
          IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
          DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
          DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
          FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
          NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
          CoreDbType:="int")> _
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AccountId = Value
        End Set
    End Property


    ''' <summary>
    ''' Declared as SQL money, which keeps four fractional digits. A Decimal can hold more, so a
    ''' value such as 100.12345 assigned here would not come back unchanged after a round trip
    ''' through the column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", _
          ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, _
          IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
          IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
          DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
          DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
          FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, _
          NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
          CoreDbType:="money")> _
    Public Overridable Property Balance() As Nullable(Of Decimal)
        Get
            Return _Balance
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Balance = Value
        End Set
    End Property


    ''' <summary>
    ''' SqlDateTime cannot represent DateTime.MinValue, and datetime stores time in steps of a few
    ''' milliseconds. A value set to MinValue, or to an exact tick count, will not survive storage
    ''' as is. Leaving the property unset gives Nothing rather than MinValue.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", _
          ColumnName:="BalanceDate", ColumnOrdinal:=0, ColumnSize:=8, _
          IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
          IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
          DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
          DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
          FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
          NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
          CoreDbType:="datetime")> _
    Public Overridable Property BalanceDate() As Nullable(Of DateTime)
        Get
            Return _BalanceDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _BalanceDate = Value
        End Set
    End Property


    ''' <summary>
    ''' numeric with precision 18 and scale 2 keeps two decimal places. A rate of 12.345 has one
    ''' digit more than the column holds, so it would not be stored exactly. The property itself
    ''' keeps full Decimal precision until then.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", _
        ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
        DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, _
        NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
        CoreDbType:="numeric")> _
     Public Overridable Property InterestRate() As Nullable(Of Decimal)
        Get
            Return _InterestRate
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _InterestRate = Value
        End Set
    End Property


    ''' <summary>
    ''' Same numeric(18,2) shape as InterestRate, with a declared default of 0 and AllowDbNull
    ''' False. The getter returns Nothing, not 0, until something assigns a value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", _
          ColumnName:="PenalInterestRate", ColumnOrdinal:=0, ColumnSize:=17, _
          IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
          IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
          DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, _
          DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, _
          FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, _
          NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
          CoreDbType:="numeric")> _
    Public Overridable Property PenalInterestRate() As Nullable(Of Decimal)
        Get
            Return _PenalInterestRate
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _PenalInterestRate = Value
        End Set
    End Property


    ''' <summary>
    ''' Five columns in this class have AllowDbNull True: this one, createdon, LastModifiedBy,
    ''' LastModifiedOn and OdBalance. For these five, Nothing is a legitimate stored value. The
    ''' lower-case property name matches ColumnName exactly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
         ColumnName:="createdby", ColumnOrdinal:=0, ColumnSize:=4, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
         DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
         FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
         NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int")> _
    Public Overridable Property createdby() As Nullable(Of Int32)
        Get
            Return _createdby
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _createdby = Value
        End Set
    End Property


    ''' <summary>
    ''' Nothing in this class stamps the creation time. The caller must set it, or it stays Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", _
         ColumnName:="createdon", ColumnOrdinal:=0, ColumnSize:=8, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
         DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
         FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
         NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
         CoreDbType:="datetime")> _
    Public Overridable Property createdon() As Nullable(Of DateTime)
        Get
            Return _createdon
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _createdon = Value
        End Set
    End Property


    ''' <summary>
    ''' Not updated when another setter runs. Changing Balance, for example, leaves LastModifiedBy
    ''' exactly as it was.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
        ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
        DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
        NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
       Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property


    ''' <summary>
    ''' Like createdon, this timestamp is never refreshed automatically. A caller that changes other
    ''' properties has to set it explicitly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", _
         ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
         IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
         DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
         FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
         NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
         CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property


    ''' <summary>
    ''' Also SQL money, like Balance, but AllowDbNull is True and the declared default is 0. Nothing
    ''' is therefore valid for this column, and the default of 0 is applied only by whatever honours
    ''' the metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", _
          ColumnName:="OdBalance", ColumnOrdinal:=0, ColumnSize:=8, _
          IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
          IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
          DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, _
          DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, _
          FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, _
          NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
          CoreDbType:="money")> _
        Public Overridable Property OdBalance() As Nullable(Of Decimal)
        Get
            Return _OdBalance
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _OdBalance = Value
        End Set
    End Property


#End Region

#Region "Private Variables"

    ''' <summary>
    ''' Each backing field is a Nullable structure. HasValue False stands for an unset value or a
    ''' database null, and the class never distinguishes the two.
    ''' </summary>
    Private _LoanBalHistoryId As Nullable(Of Int32)
    Private _AccountHeadId As Nullable(Of Int32)
    Private _AccountId As Nullable(Of Int32)
    Private _Balance As Nullable(Of Decimal)
    Private _BalanceDate As Nullable(Of DateTime)
    Private _InterestRate As Nullable(Of Decimal)
    Private _PenalInterestRate As Nullable(Of Decimal)
    Private _createdby As Nullable(Of Int32)
    Private _createdon As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
    Private _OdBalance As Nullable(Of Decimal)

#End Region

End Class
End Namespace
