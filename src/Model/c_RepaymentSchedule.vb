' Carries the column values of one repayment-schedule record as an object derived from AdEntity:
' fifteen private Nullable fields, each exposed through an Overridable property that carries an
' AdDbColumnInfo attribute giving the column name, database type, size, nullability, key and
' foreign-key facts. The class has no behaviour of its own. Values come in either through the
' parameterless constructor followed by property sets, or all at once through the full
' constructor, which writes the fields directly. Because every field is Nullable, an unset column
' stays distinguishable from 0, False or a default date. The table's constraints appear only in
' the attributes; the properties themselves accept any value, including Nothing for columns marked
' AllowDbNull:=False.
Imports System.Data.Common

Imports Pelravia.Practices.Components


Namespace Model
''' <summary>
''' Every public property is Overridable, so a derived type can intercept reads and writes. The
''' backing fields are private, so a subclass reaches stored values only through these properties.
''' </summary>
Public Class c_RepaymentSchedule
    Inherits AdEntity

#Region "Constructors"

    ''' <summary>
    ''' Leaves all fifteen backing fields at Nothing, so HasValue is False for each until a property
    ''' is set. Reading .Value on any of them before then throws InvalidOperationException.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes one argument per column, in the order the properties are declared, and accepts Nothing
    ''' for any of them. Neighbouring arguments often share a type (emi, expectedbalance,
    ''' interestrate and expectedinterestamount are all Decimal?; createdby and lastmodifiedby are
    ''' Int32?). Swapping two of them therefore compiles without error, and named arguments guard
    ''' against that.
    ''' </summary>
    Public Sub New(ByVal repaymentscheduleid As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal expecteddate As System.Nullable(Of DateTime), ByVal totalinstallments As System.Nullable(Of Int32), ByVal currentinstallmentnumber As System.Nullable(Of Int32), ByVal emi As System.Nullable(Of Decimal), ByVal expectedbalance As System.Nullable(Of Decimal), ByVal interestrate As System.Nullable(Of Decimal), ByVal expectedinterestamount As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal principalamount As System.Nullable(Of Decimal), ByVal isexecuted As System.Nullable(Of Boolean))
        ' Assigns the private fields rather than the properties, so an overriding setter in a
        ' derived class does not run for values supplied here. A subclass that depends on its
        ' setter logic must set the properties again after construction.
        Me._RepaymentScheduleId = repaymentscheduleid
        Me._AccountId = accountid
        Me._ExpectedDate = expecteddate
        Me._TotalInstallments = totalinstallments
        Me._CurrentInstallmentNumber = currentinstallmentnumber
        Me._EMI = emi
        Me._ExpectedBalance = expectedbalance
        Me._InterestRate = interestrate
        Me._ExpectedInterestAmount = expectedinterestamount
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._PrincipalAmount = principalamount
        Me._IsExecuted = isexecuted
    End Sub

#End Region 'Constructors

#Region "Public Properties"

    ''' <summary>
    ''' Marked as an identity, auto-increment, read-only primary key. An identity column gets its
    ''' value from the database, so a record built in memory normally holds Nothing here until a
    ''' stored row is read back. The setter still accepts any value, because read-only is recorded
    ''' only in the attribute.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Int32, ColumnDescription:="EMI ID", ColumnName:="RepaymentScheduleId", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
        DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property RepaymentScheduleId() As System.Nullable(Of Int32)
        Get
            Return Me._RepaymentScheduleId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._RepaymentScheduleId = Value
        End Set
    End Property

    ''' <summary>
    ''' Read and written only by the RepaymentScheduleId property and the full constructor.
    ''' </summary>
    Private _RepaymentScheduleId As System.Nullable(Of Int32)

    ''' <summary>
    ''' Foreign key to the AccountId column of b_Account and not nullable in the column metadata,
    ''' yet the property accepts Nothing. The caller must supply an existing account id for the
    ''' record to satisfy both constraints.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Int32, ColumnDescription:="Account Number", ColumnName:="AccountId", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Int32)
        Get
            Return Me._AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._AccountId = Value
        End Set
    End Property

    Private _AccountId As System.Nullable(Of Int32)

    ''' <summary>
    ''' A SQL datetime, which cannot hold dates before 1753, so DateTime.MinValue is out of range;
    ''' leave the property as Nothing instead. Its time part is kept to about a three-hundredth of a
    ''' second, so a value read back may differ in its last milliseconds from the one set.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.DateTime, ColumnDescription:="Expected Date", ColumnName:="ExpectedDate", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ExpectedDate() As System.Nullable(Of DateTime)
        Get
            Return Me._ExpectedDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._ExpectedDate = Value
        End Set
    End Property

    Private _ExpectedDate As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Not nullable in the column metadata, unlike CurrentInstallmentNumber below. Nothing in this
    ''' class relates the two values, so any bound on the current number against this total has to
    ''' be kept by the code that fills them.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Int32, ColumnDescription:="Total Installments", ColumnName:="TotalInstallments", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TotalInstallments() As System.Nullable(Of Int32)
        Get
            Return Me._TotalInstallments
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._TotalInstallments = Value
        End Set
    End Property

    Private _TotalInstallments As System.Nullable(Of Int32)

    ''' <summary>
    ''' Nullable in the column metadata, so Nothing is a valid stored state here and is distinct
    ''' from 0.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Int32, ColumnDescription:="Current Installment Number", ColumnName:="CurrentInstallmentNumber", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CurrentInstallmentNumber() As System.Nullable(Of Int32)
        Get
            Return Me._CurrentInstallmentNumber
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._CurrentInstallmentNumber = Value
        End Set
    End Property

    Private _CurrentInstallmentNumber As System.Nullable(Of Int32)

    ''' <summary>
    ''' A money column, which keeps four decimal places. A Decimal with more, such as 1234.56789,
    ''' cannot be stored exactly and reads back with only four, so compare amounts only after
    ''' rounding to that scale.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Decimal, ColumnDescription:="EMI", ColumnName:="EMI", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property EMI() As System.Nullable(Of Decimal)
        Get
            Return Me._EMI
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._EMI = Value
        End Set
    End Property

    Private _EMI As System.Nullable(Of Decimal)

    ''' <summary>
    ''' Another not-null money column. The property allows Nothing and any Decimal, including
    ''' negatives, so keeping the value in range is left to the caller and the database.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Decimal, ColumnDescription:="Expected Balance", ColumnName:="ExpectedBalance", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ExpectedBalance() As System.Nullable(Of Decimal)
        Get
            Return Me._ExpectedBalance
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._ExpectedBalance = Value
        End Set
    End Property

    Private _ExpectedBalance As System.Nullable(Of Decimal)

    ''' <summary>
    ''' Unlike the money columns, this is numeric with precision 5 and scale 2: at most three digits
    ''' before the point and two after. So 12.75 fits, 12.755 cannot keep its third decimal, and
    ''' 1000 or more cannot be stored at all.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Decimal, ColumnDescription:="Interset Rate", ColumnName:="InterestRate", ColumnOrdinal:=0, _
        ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property InterestRate() As System.Nullable(Of Decimal)
        Get
            Return Me._InterestRate
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._InterestRate = Value
        End Set
    End Property

    Private _InterestRate As System.Nullable(Of Decimal)

    ''' <summary>
    ''' A nullable money column, so Nothing is stored as NULL rather than 0. Totals across
    ''' installments must handle Nothing explicitly, because in Visual Basic adding a Decimal? that
    ''' is Nothing gives Nothing (10.5D + Nothing yields Nothing, not 10.5).
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Decimal, ColumnDescription:="Expected Interest Amount", ColumnName:="ExpectedInterestAmount", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ExpectedInterestAmount() As System.Nullable(Of Decimal)
        Get
            Return Me._ExpectedInterestAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._ExpectedInterestAmount = Value
        End Set
    End Property

    Private _ExpectedInterestAmount As System.Nullable(Of Decimal)

    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are all nullable and have no default
    ''' in the metadata. This class never sets them itself, so they stay Nothing unless the caller
    ''' fills them.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Int32, ColumnDescription:="Holds the user id who entered the record.", ColumnName:="CreatedBy", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._CreatedBy = Value
        End Set
    End Property

    Private _CreatedBy As System.Nullable(Of Int32)

    ''' <summary>
    ''' Same datetime limits as ExpectedDate: no dates before 1753 and roughly three-millisecond
    ''' time resolution.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.DateTime, ColumnDescription:="Holds the date on which record created.", ColumnName:="CreatedOn", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property

    Private _CreatedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Filled independently of CreatedBy; nothing here requires LastModifiedOn to be later than
    ''' CreatedOn.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Int32, ColumnDescription:="Modified By", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            Me._LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedBy As System.Nullable(Of Int32)

    ''' <summary>
    ''' Same datetime range and resolution as CreatedOn, so DateTime.MinValue cannot be saved here
    ''' either.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.DateTime, ColumnDescription:="Holds the date on which record last modified.", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = Value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' A nullable money column declared after the audit columns. That is why principalamount is the
    ''' fourteenth constructor argument rather than sitting beside emi and expectedbalance.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Decimal, ColumnDescription:="Principal Amount", ColumnName:="PrincipalAmount", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property PrincipalAmount() As System.Nullable(Of Decimal)
        Get
            Return Me._PrincipalAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._PrincipalAmount = Value
        End Set
    End Property

    Private _PrincipalAmount As System.Nullable(Of Decimal)

    ''' <summary>
    ''' A bit column that allows NULL, so the property has three states: True, False and Nothing. A
    ''' test such as If record.IsExecuted Then treats Nothing as False, so code that must tell
    ''' "never set" from False should check HasValue first.
    ''' </summary>
    <AdDbColumnInfo( _
        DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsExecuted", ColumnOrdinal:=0, _
        ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsExecuted() As System.Nullable(Of Boolean)
        Get
            Return Me._IsExecuted
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me._IsExecuted = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every other backing field, written directly by the full constructor and otherwise only
    ''' through the IsExecuted setter.
    ''' </summary>
    Private _IsExecuted As System.Nullable(Of Boolean)

#End Region 'Public Properties

End Class 'c_RepaymentSchedule
End Namespace
