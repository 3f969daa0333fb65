' Holds one employee configuration record, which pairs an employee with an allowance or deduction
' entry and carries an amount, an entry date, an effective date and audit fields. Each column is a
' private nullable field exposed through an Overridable property. Each property's AdDbColumnInfo
' attribute describes the matching database column: its name, database type, size, nullability and
' key or foreign-key links. An instance is either built empty and filled through the properties,
' or filled in one step by the ten-argument constructor. The class does no validation or
' computation, so every value is stored exactly as given.
Option Explicit On
Option Strict On
Imports System.Data.SqlTypes
Imports Pelravia.Models
Imports System.DateTime

Namespace Model
''' <summary>
''' Because every property is Overridable, a derived class can replace any getter or setter, for
''' example to add checks, without changing callers that use this type.
''' </summary>
Public Class s_EmployeeConfiguration
    ''' <summary>
    ''' Each field is Nullable, so a database NULL can be held as Nothing rather than being mistaken
    ''' for 0 or DateTime.MinValue.
    ''' </summary>
    Private _EmployeeConfigurationID As Int32?
    Private _EmployeeID As Int32?
    Private _EntryDate As DateTime?
    Private _AllowanceDeductionID As Int32?
    Private _Amount As Decimal?
    Private _WithEffectFrom As DateTime?
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifyBy As Int32?
    Private _LastModifiedOn As DateTime?

    ''' <summary>
    ''' Leaves every field Nothing, so a freshly built instance reports Nothing for all ten
    ''' properties until they are assigned.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional, and several share a type: four Int32? parameters and four
    ''' DateTime? parameters. Swapping createdby with lastmodifyby, or entrydate with
    ''' witheffectfrom, still compiles under Option Strict and silently stores the values in the
    ''' wrong fields.
    ''' </summary>
    Public Sub New(ByVal employeeconfigurationid As Int32?, ByVal employeeid As Int32?, ByVal entrydate As DateTime?, ByVal allowancedeductionid As Int32?, ByVal amount As Decimal?, ByVal witheffectfrom As DateTime?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifyby As Int32?, ByVal lastmodifiedon As DateTime?)
        ' Arguments are copied straight into fields without checks, so Nothing passed for any
        ' parameter remains Nothing.
        _EmployeeConfigurationID = employeeconfigurationid
        _EmployeeID = employeeid
        _EntryDate = entrydate
        _AllowanceDeductionID = allowancedeductionid
        _Amount = amount
        _WithEffectFrom = witheffectfrom
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key, read-only and not
    ''' nullable. The property still has a public setter and a nullable type, so code can assign it,
    ''' and an instance from the empty constructor holds Nothing here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeConfigurationID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeConfigurationID() As Int32?
        Get
            Return _EmployeeConfigurationID
        End Get
        Set(ByVal value As Int32?)
            _EmployeeConfigurationID = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a foreign key to the EmployeeId column of h_Employee, with AllowDbNull True, so
    ''' Nothing is a permitted value according to the attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeID() As Int32?
        Get
            Return _EmployeeID
        End Get
        Set(ByVal value As Int32?)
            _EmployeeID = value
        End Set
    End Property

    ''' <summary>
    ''' Precision 23 and scale 3 in the attribute describe the SQL datetime type, which keeps three
    ''' fractional-second digits; the DateTime? field itself carries finer precision.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="EntryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property EntryDate() As DateTime?
        Get
            Return _EntryDate
        End Get
        Set(ByVal value As DateTime?)
            _EntryDate = value
        End Set
    End Property

    ''' <summary>
    ''' A foreign key to AllowanceDeductionID in s_AllowanceDeduction. Together with EmployeeID, it
    ''' identifies which allowance or deduction item this record applies to which employee.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AllowanceDeductionID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AllowanceDeductionID", FkTableName:="s_AllowanceDeduction", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AllowanceDeductionID() As Int32?
        Get
            Return _AllowanceDeductionID
        End Get
        Set(ByVal value As Int32?)
            _AllowanceDeductionID = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a money column through SqlMoney. The Decimal? field keeps a value such as 1250.5
    ''' exactly, without the binary rounding a Double would introduce.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Decimal?
        Get
            Return _Amount
        End Get
        Set(ByVal value As Decimal?)
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' Kept separate from EntryDate, and nothing here relates the two. A WithEffectFrom earlier
    ''' than EntryDate is accepted unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="WithEffectFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property WithEffectFrom() As DateTime?
        Get
            Return _WithEffectFrom
        End Get
        Set(ByVal value As DateTime?)
            _WithEffectFrom = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike EmployeeID, the attribute gives IsForeignKey False and no referenced table for this
    ''' column, even though it holds an Int32 identifier.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Int32?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' No code in this class fills this field automatically. A caller must assign it, or it stays
    ''' Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The only other Int32? audit field besides CreatedBy. The constructor's parameter order
    ''' places it right after createdon, so a positional mix-up between the two user fields goes
    ''' unnoticed by the compiler.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As Int32?
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Int32?)
            _LastModifyBy = value
        End Set
    End Property

    ''' <summary>
    ''' Like CreatedOn, this field is never updated when other properties change. Setting Amount,
    ''' for example, leaves LastModifiedOn at its previous value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            ' As in every setter in this class, the value is stored without any comparison or
            ' range check, so assigning Nothing clears the field.
            _LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
