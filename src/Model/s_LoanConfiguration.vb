' Holds one row of the s_LoanConfiguration table as a plain object with nineteen private fields,
' each behind an Overridable property whose getter and setter only return and store the value. The
' AdDbColumnInfo attribute on each property records the column's name, type, size, nullability and
' key role. Through those attributes the row points to s_Loan by LoanId, to h_Employee by
' EmployeeId and to g_AccountHead by accountHeadid. Amounts use Nullable(Of Decimal) over money
' columns, and dates use Nullable(Of Date) over datetime columns. No property reads another, so
' none of TotalAmount, PrincipalAmount, InterestAmount, totalinterestamount or EMI is computed
' here; any relation between them must be set by the caller.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Namespace Model

    ''' <summary>
    ''' Contains The object Relational Mapping for [s_LoanConfiguration]
    ''' </summary>
    Public Class s_LoanConfiguration

#Region "Public Constructor"

        ''' <summary>
        ''' Create Instance of LoanConfiguration's
        ''' </summary>
        Public Sub New()
            'create instance of LoanConfiguration's
        End Sub

        ''' <summary>
        ''' Create Instance of LoanConfiguration's
        ''' </summary>
        Public Sub New(ByVal loanconfigurationid As Nullable(Of Integer), ByVal loanid As Nullable(Of Integer), ByVal employeeid As Nullable(Of Integer), ByVal totalamount As Nullable(Of Decimal), ByVal principalamount As Nullable(Of Decimal), ByVal interestamount As Nullable(Of Decimal), ByVal source As String, ByVal emi As Nullable(Of Decimal), ByVal period As Nullable(Of Integer), ByVal startingdate As Nullable(Of Date), ByVal todate As Nullable(Of Date), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal totalinterestamount As Nullable(Of Decimal), ByVal accountheadid As Nullable(Of Integer), ByVal witheffectfrom As Nullable(Of Date), ByVal entrydate As Nullable(Of Date))
            ' Arguments are copied one to one into fields in parameter order, and the last four
            ' (totalinterestamount, accountheadid, witheffectfrom, entrydate) come after the audit
            ' fields, so positional callers must count carefully. Eighteen of the nineteen
            ' parameters are Nullable Integer, Decimal or Date, so a swap still compiles. For
            ' example, New(Nothing, 3, 17, 12000D, 10000D, 2000D, ...) stores 12000 as
            ' TotalAmount, 10000 as PrincipalAmount and 2000 as InterestAmount; exchanging the
            ' last two arguments would go unnoticed.
            _loanconfigurationId = loanconfigurationid
            _LoanId = loanid
            _EmployeeId = employeeid
            _TotalAmount = totalamount
            _PrincipalAmount = principalamount
            _InterestAmount = interestamount
            _Source = source
            _EMI = emi
            _Period = period
            _StartingDate = startingdate
            _ToDate = todate
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
            _totalinterestamount = totalinterestamount
            _accountHeadid = accountheadid
            _WithEffectFrom = witheffectfrom
            _EntryDate = entrydate
        End Sub

#End Region

#Region " Column Information "

        ''' <summary>
        ''' Backing fields. The parameterless constructor sets none of them, so every Nullable field
        ''' starts with HasValue False and _Source starts as Nothing. This includes the columns
        ''' whose attributes disallow null: loanconfigurationId, LoanId, EmployeeId,
        ''' PrincipalAmount, Source, Period and StartingDate.
        ''' </summary>
        Private _loanconfigurationId As Nullable(Of Integer)
        Private _LoanId As Nullable(Of Integer)
        Private _EmployeeId As Nullable(Of Integer)
        Private _TotalAmount As Nullable(Of Decimal)
        Private _PrincipalAmount As Nullable(Of Decimal)
        Private _InterestAmount As Nullable(Of Decimal)
        Private _Source As String
        Private _EMI As Nullable(Of Decimal)
        Private _Period As Nullable(Of Integer)
        Private _StartingDate As Nullable(Of Date)
        Private _ToDate As Nullable(Of Date)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifyBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)
        Private _totalinterestamount As Nullable(Of Decimal)
        Private _accountHeadid As Nullable(Of Integer)
        Private _WithEffectFrom As Nullable(Of Date)
        Private _EntryDate As Nullable(Of Date)

#End Region

#Region "Public Property"

        ''' <summary>
        ''' The attribute marks loanconfigurationId as the identity, auto-increment, read-only
        ''' primary key, but the setter accepts any value. The ColumnName string repeats this exact
        ''' lower-case spelling, so renaming the property leaves the attribute's column name
        ''' unchanged unless it is edited too.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="loanconfigurationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property loanconfigurationId() As Nullable(Of Integer)
            Get
                Return _loanconfigurationId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _loanconfigurationId = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to LoanID in s_Loan, the key of the other model class. IsUnique is False, so
        ''' the metadata lets many configuration rows share one loan. The column disallows null
        ''' while the property is Nullable, so a value has to be assigned before the object matches
        ''' its column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanID", FkTableName:="s_Loan", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanId() As Nullable(Of Integer)
            Get
                Return _LoanId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LoanId = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to EmployeeId in h_Employee. Like LoanId, its attribute disallows null, but
        ''' nothing in the class enforces that.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EmployeeId() As Nullable(Of Integer)
            Get
                Return _EmployeeId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _EmployeeId = Value
            End Set
        End Property

        ''' <summary>
        ''' A money column with precision 19 keeps four decimal places, so a Decimal with more
        ''' places, such as 1250.123456, cannot be held exactly once it reaches the column.
        ''' TotalAmount allows null, unlike PrincipalAmount.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TotalAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TotalAmount() As Nullable(Of Decimal)
            Get
                Return _TotalAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _TotalAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' PrincipalAmount is the one amount whose attribute disallows null. The setter neither
        ''' checks that nor recalculates TotalAmount or InterestAmount. If TotalAmount is to equal
        ''' principal plus interest, for example 10000 + 2000 = 12000, the caller must set all three
        ''' consistently.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="PrincipalAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property PrincipalAmount() As Nullable(Of Decimal)
            Get
                Return _PrincipalAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _PrincipalAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept separately from totalinterestamount further down; the class relates neither value
        ''' to the other, and setting one leaves the other as it was.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property InterestAmount() As Nullable(Of Decimal)
            Get
                Return _InterestAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _InterestAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' A varchar column of size 100 that disallows null. The setter stores any string without
        ''' trimming, including Nothing or one longer than 100 characters.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Source", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Source() As String
            Get
                Return _Source
            End Get
            Set(ByVal Value As String)
                _Source = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute marks EMI as read-only and nullable, yet the setter is public and stores
        ''' whatever is passed. The class derives no value for it from the amounts or from Period,
        ''' so any EMI value comes only from a caller or the constructor.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EMI", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EMI() As Nullable(Of Decimal)
            Get
                Return _EMI
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _EMI = Value
            End Set
        End Property

        ''' <summary>
        ''' An int column that disallows null. No range is checked, so zero or a negative count is
        ''' stored as given, and nothing ties Period to the span from StartingDate to ToDate.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Period", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Period() As Nullable(Of Integer)
            Get
                Return _Period
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _Period = Value
            End Set
        End Property

        ''' <summary>
        ''' StartingDate disallows null while ToDate allows it, so a row may have a start without an
        ''' end. Both are datetime columns with scale 3, which keep fractions of a second only to
        ''' three places and cannot take dates before 1753.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="StartingDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property StartingDate() As Nullable(Of Date)
            Get
                Return _StartingDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _StartingDate = Value
            End Set
        End Property

        ''' <summary>
        ''' ToDate may stay without a value, and the setter also accepts a date earlier than
        ''' StartingDate, since no comparison is made.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Nullable(Of Date)
            Get
                Return _ToDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _ToDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The four audit properties from here to LastModifiedOn use the same names, types and
        ''' nullable column declarations as in s_Loan, so both classes carry creation and
        ''' modification details alike. None of them is filled in automatically by this class.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifyBy = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' The ColumnName string is in lower case, matching the property name. As a money column it
        ''' keeps four decimal places like TotalAmount, and a missing value stays without a value
        ''' rather than being turned into zero by this class.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="totalinterestamount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property totalinterestamount() As Nullable(Of Decimal)
            Get
                Return _totalinterestamount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _totalinterestamount = Value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to AccountHeadId in g_AccountHead. The referenced name in FkColumnName is
        ''' cased differently from this property's own ColumnName, accountHeadid. The two strings
        ''' are separate, and neither follows a rename of the property.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="accountHeadid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property accountHeadid() As Nullable(Of Integer)
            Get
                Return _accountHeadid
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _accountHeadid = Value
            End Set
        End Property

        ''' <summary>
        ''' WithEffectFrom and EntryDate are both nullable datetime columns with no checks. The
        ''' class compares neither with StartingDate or with each other, so their order is up to the
        ''' caller.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="WithEffectFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property WithEffectFrom() As Nullable(Of Date)
            Get
                Return _WithEffectFrom
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _WithEffectFrom = Value
            End Set
        End Property

        ''' <summary>
        ''' EntryDate is the last column and also the last constructor parameter. Adding a column
        ''' here means adding a field, a property with its attribute, and a matching constructor
        ''' parameter and assignment, keeping the parameter order in step.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="EntryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property EntryDate() As Nullable(Of Date)
            Get
                Return _EntryDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _EntryDate = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
