' Holds one deposit detail row for a daily agent client account as a plain data object, with
' twelve nullable fields and an Overridable property over each one. Each property carries an
' AdDbColumnInfoAttribute that records the matching database column's name, type, size,
' nullability and key or foreign-key link, so code that reads these attributes by reflection can
' map the object to its table. The class holds values only: it performs no validation, computes
' nothing and makes no database calls. Any field not passed to the full constructor or set through
' its property stays Nothing.
Option Strict On
Imports System
Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports Pelravia.Bank.Utility

Namespace Model
    ''' <summary>
    ''' The base class for object which represents the entity <see cref="b_DailyAgentDepositAccountDetail"/>.
    ''' </summary>
    Public Class b_DailyAgentDepositAccountDetail


#Region "Class Property Declarations"
        ''' <summary>
        ''' Row key; Nothing on a new object until a value is assigned, because its column is marked
        ''' identity, auto-increment and read-only, so the database is the source of the number.
        ''' </summary>
        Private _DailyAgentDepositAccountDetailId As Nullable(Of Integer)
        ''' <summary>
        ''' Links the detail to its parent row; the attribute names column DailyAgentClientAccountId
        ''' of table b_DailyAgentClientAccount as the target.
        ''' </summary>
        Private _DailyAgentClientAccountid As Nullable(Of Integer)
        Private _DepositDate As Nullable(Of Date)
        ''' <summary>
        ''' An integer code, not a quantity: its attribute points it at CodeId in table b_Code.
        ''' </summary>
        Private _DepositUnit As Nullable(Of Integer)
        Private _InstallmentAmount As Nullable(Of Decimal)
        ''' <summary>
        ''' DepositDate, DepositPeriod and MaturityDate are held independently, and nothing here
        ''' derives one from the others or checks that they agree.
        ''' </summary>
        Private _DepositPeriod As Nullable(Of Integer)
        Private _MaturityDate As Nullable(Of Date)
        ''' <summary>
        ''' Stored exactly as given and never computed from InstallmentAmount or DepositPeriod here,
        ''' so a caller changing either must update this value itself if it is meant to follow them.
        ''' </summary>
        Private _MaturityAmount As Nullable(Of Decimal)
        ''' <summary>
        ''' The four audit fields below are the only ones whose columns allow database nulls, so
        ''' Nothing in them is a valid stored state, while Nothing in the eight fields above maps to
        ''' non-null columns.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)
#End Region


#Region "Class Constructor"
        ''' <summary>
        ''' Initializes a new instance of the <see cref="b_DailyAgentDepositAccountDetail"/> class.
        ''' </summary>
        Public Sub New()
        End Sub 'New

        ''' <summary>
        ''' Initializes a new instance of the <see cref="b_DailyAgentDepositAccountDetail"/> class.
        ''' </summary>
        Public Sub New(ByVal dailyagentdepositaccountdetailid As Nullable(Of Integer), ByVal dailyagentclientaccountid As Nullable(Of Integer), ByVal depositdate As Nullable(Of Date), ByVal depositunit As Nullable(Of Integer), ByVal installmentamount As Nullable(Of Decimal), ByVal depositperiod As Nullable(Of Integer), ByVal maturitydate As Nullable(Of Date), ByVal maturityamount As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            ' Arguments are assigned strictly by position, and neighbouring parameters often share
            ' a type: passing createdby and lastmodifiedby in swapped order, both Nullable(Of
            ' Integer), compiles without a warning and silently stores the wrong user in each
            ' field.
            _DailyAgentDepositAccountDetailId = dailyagentdepositaccountdetailid
            _DailyAgentClientAccountid = dailyagentclientaccountid
            _DepositDate = depositdate
            _DepositUnit = depositunit
            _InstallmentAmount = installmentamount
            _DepositPeriod = depositperiod
            _MaturityDate = maturitydate
            _MaturityAmount = maturityamount
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub 'New

#End Region

#Region "Class Method implementations"

#End Region

#Region "Class Property Declarations"
        ''' <summary>
        ''' Marked as primary key, identity, auto-increment and read-only with AllowDbNull False.
        ''' The property itself still has a public setter, so the read-only flag is only information
        ''' for code that reads the attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentDepositAccountDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property DailyAgentDepositAccountDetailId() As Nullable(Of Integer)
            Get
                Return _DailyAgentDepositAccountDetailId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' The parameter is declared as Value and used as value; Visual Basic identifiers
                ' ignore case, so both refer to the same argument. No range or null check happens
                ' before the store.
                _DailyAgentDepositAccountDetailId = value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key with AllowDbNull False, so a row saved with Nothing here has no valid column
        ''' value; the property name ends in lowercase "id" while the referenced column ends in
        ''' "Id", which matters only to code that compares names with case.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentClientAccountid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DailyAgentClientAccountId", FkTableName:="b_DailyAgentClientAccount", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property DailyAgentClientAccountid() As Nullable(Of Integer)
            Get
                Return _DailyAgentClientAccountid
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _DailyAgentClientAccountid = value
            End Set
        End Property

        ''' <summary>
        ''' SQL datetime with NumericPrecision 23 and NumericScale 3, which means fractional seconds
        ''' are kept to three digits; the .NET Date held here can carry finer ticks than the column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="DepositDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property DepositDate() As Nullable(Of Date)
            Get
                Return _DepositDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _DepositDate = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute records IsForeignKey True with target b_Code.CodeId, so a valid value is a
        ''' CodeId from that table rather than a count.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepositUnit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property DepositUnit() As Nullable(Of Integer)
            Get
                Return _DepositUnit
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _DepositUnit = value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to SQL money, 8 bytes with NumericPrecision 19, while the .NET Decimal field can
        ''' hold more digits; a value that does not fit the column is only rejected outside this
        ''' class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InstallmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")>
        Public Overridable Property InstallmentAmount() As Nullable(Of Decimal)
            Get
                Return _InstallmentAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _InstallmentAmount = value
            End Set
        End Property

        ''' <summary>
        ''' Plain int column with no foreign key, unlike DepositUnit; nothing in this class states
        ''' what unit the number is counted in.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepositPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property DepositPeriod() As Nullable(Of Integer)
            Get
                Return _DepositPeriod
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _DepositPeriod = value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime mapping as DepositDate, with AllowDbNull False.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property MaturityDate() As Nullable(Of Date)
            Get
                Return _MaturityDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _MaturityDate = value
            End Set
        End Property

        ''' <summary>
        ''' Same money mapping as InstallmentAmount; for example, a MaturityAmount of 1250.5 is
        ''' stored and returned unchanged, with no rounding or recomputation.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="MaturityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")>
        Public Overridable Property MaturityAmount() As Nullable(Of Decimal)
            Get
                Return _MaturityAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _MaturityAmount = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull True, so Nothing here corresponds to a database null rather than to a
        ''' missing required value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Not filled in automatically: HasDefaultValue is False and neither constructor sets the
        ''' current time.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable like CreatedBy; a row that has never been modified can keep Nothing here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Last of the four nullable audit columns, with the same datetime mapping as CreatedOn;
        ''' nothing in this class sets it when another property changes.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                ' Any subclass that overrides these Overridable properties replaces both this
                ' plain store and the direct read in the getter, so attribute lookups on the
                ' overriding member must be checked separately.
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class


End Namespace
