' Holds one row of daily deposit transaction data as an in-memory object, with twelve properties
' that each wrap a private Nullable or String field. Each property carries an AdDbColumnInfo
' attribute whose arguments describe the matching column: its name, database type, size,
' nullability, key and identity flags, and for Mode a foreign key to b_Code. Data enters through
' the twelve-argument constructor or the property setters and leaves through the getters; no
' method here reads or writes a database. The class keeps no shared state, needs no call order,
' and none of its setters checks values against the column metadata.
Imports Pelravia.Bank.Model.DbConstants

Namespace Model
''' <summary>
''' Nothing in the class validates input, raises change events or overrides equality, so two objects
''' with equal field values are still distinct references; any rule the column metadata implies is
''' applied, if at all, by the code that consumes it.
''' </summary>
Public Class x_DailyDepositTransaction
#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its default, which is Nothing for all twelve, so an instance built
    ''' this way has no id, amount or date until the properties are set; MyBase.New() runs the
    ''' Object constructor because the class declares no base type.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Parameters are positional and several share a type, so swapping two Integer? arguments such
    ''' as dailyagentid and dailyagentaccountid compiles without error and stores each value in the
    ''' other's field. Nothing is accepted for every argument.
    ''' </summary>
    Public Sub New(dailydeposittransactionid As Nullable(Of Integer),dailyagentid As Nullable(Of Integer),dailyagentaccountid As Nullable(Of Integer),transactionamount As Nullable(Of Decimal),transactiondate As Nullable(Of DateTime),mode As Nullable(Of Integer),transactiontype As Nullable(Of Boolean),remarks As String,createdby As Nullable(Of Integer),createdon As Nullable(Of DateTime),lastmodifiedby As Nullable(Of Integer),lastmodifiedon As Nullable(Of DateTime))
        ' Assigns the backing fields directly rather than going through the Overridable
        ' properties, so a subclass that overrides a setter does not see values supplied through
        ' this constructor.
        _DailyDepositTransactionId = dailydeposittransactionid
        _DailyAgentId = dailyagentid
        _DailyAgentAccountId = dailyagentaccountid
        _TransactionAmount = transactionamount
        _TransactionDate = transactiondate
        _Mode = mode
        _TransactionType = transactiontype
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

    '/// <summary>
    '/// DailyDepositTransactionId
    '/// </summary>
    Private _DailyDepositTransactionId As Nullable(Of Integer)
    ''' <summary>
    ''' The attribute marks this as the primary key and as an identity, read-only column, so on SQL
    ''' Server the value is produced on insert; a freshly built object carries Nothing here until a
    ''' value is read back or set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyDepositTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DailyDepositTransactionId() As Nullable(Of Integer)
        Get
            Return _DailyDepositTransactionId
        End Get
        Set(value As Nullable(Of Integer))
            ' IsReadOnly:=True above is only metadata; this setter stores whatever is passed,
            ' including Nothing or an id that belongs to another row.
            _DailyDepositTransactionId = value
        End Set
    End Property

    '/// <summary>
    '/// DailyAgentId
    '/// </summary>
    Private _DailyAgentId As Nullable(Of Integer)
    ''' <summary>
    ''' AllowDbNull:=False describes the column, yet the property type still admits Nothing, so an
    ''' unset value reads as Nothing here and rejecting it is left to the consuming code.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DailyAgentId() As Nullable(Of Integer)
        Get
            Return _DailyAgentId
        End Get
        Set(value As Nullable(Of Integer))
            _DailyAgentId = value
        End Set
    End Property

    '/// <summary>
    '/// DailyAgentAccountId
    '/// </summary>
    Private _DailyAgentAccountId As Nullable(Of Integer)
    ''' <summary>
    ''' Same Integer? type as DailyAgentId, which sits beside it in the constructor's parameter
    ''' list; the attribute records no referenced table for either column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DailyAgentAccountId() As Nullable(Of Integer)
        Get
            Return _DailyAgentAccountId
        End Get
        Set(value As Nullable(Of Integer))
            _DailyAgentAccountId = value
        End Set
    End Property

    '/// <summary>
    '/// TransactionAmount
    '/// </summary>
    Private _TransactionAmount As Nullable(Of Decimal)
    ''' <summary>
    ''' A money column keeps four decimal places, while Decimal keeps more, so a value such as
    ''' 12.34567 set here cannot be stored exactly and may read back as 12.3457.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
        Get
            Return _TransactionAmount
        End Get
        Set(value As Nullable(Of Decimal))
            ' Stores the Decimal exactly as given; sign and scale are not checked, so a negative
            ' amount or 0.00001 is kept unchanged.
            _TransactionAmount = value
        End Set
    End Property

    '/// <summary>
    '/// TransactionDate
    '/// </summary>
    Private _TransactionDate As Nullable(Of DateTime)
    ''' <summary>
    ''' A SQL Server datetime has a narrower range than DateTime and keeps time only to about a
    ''' three-hundredth of a second, so DateTime.MinValue cannot be stored, and finer ticks set here
    ''' are lost once the value goes through the column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property TransactionDate() As Nullable(Of DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(value As Nullable(Of DateTime))
            ' No time-of-day or time-zone handling happens here; the DateTime is kept with
            ' whatever Kind and ticks the caller supplied.
            _TransactionDate = value
        End Set
    End Property

    '/// <summary>
    '/// Mode
    '/// </summary>
    Private _Mode As Nullable(Of Integer)
    ''' <summary>
    ''' The attribute names b_Code.CodeId as the referenced column, so Mode holds only a code id;
    ''' this class neither loads nor checks the code row it points to.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Mode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Mode() As Nullable(Of Integer)
        Get
            Return _Mode
        End Get
        Set(value As Nullable(Of Integer))
            _Mode = value
        End Set
    End Property

    '/// <summary>
    '/// TransactionType
    '/// </summary>
    Private _TransactionType As Nullable(Of Boolean)
    ''' <summary>
    ''' Nullable(Of Boolean) gives three in-memory states, True, False and Nothing, while the bit
    ''' column is declared non-null, so only True and False have a column value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property TransactionType() As Nullable(Of Boolean)
        Get
            Return _TransactionType
        End Get
        Set(value As Nullable(Of Boolean))
            _TransactionType = value
        End Set
    End Property

    '/// <summary>
    '/// Remarks
    '/// </summary>
    Private _Remarks As String
    ''' <summary>
    ''' ColumnSize:=100 is not enforced; the setter keeps strings of any length, and Remarks starts
    ''' as Nothing when the parameterless constructor is used.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(value As String)
            _Remarks = value
        End Set
    End Property

    '/// <summary>
    '/// CreatedBy
    '/// </summary>
    Private _CreatedBy As Nullable(Of Integer)
    ''' <summary>
    ''' This and the next three columns are the only ones marked AllowDbNull:=True, so Nothing here
    ''' matches the column's own rules; the class never fills any of them itself.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    '/// <summary>
    '/// CreatedOn
    '/// </summary>
    Private _CreatedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Subject to the same datetime range and precision limits as TransactionDate; no current time
    ''' is stamped here when an object is created.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    '/// <summary>
    '/// LastModifiedBy
    '/// </summary>
    Private _LastModifiedBy As Nullable(Of Integer)
    ''' <summary>
    ''' Set independently of LastModifiedOn; nothing keeps the two in step, so one can change while
    ''' the other keeps an older value or stays Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    '/// <summary>
    '/// LastModifiedOn
    '/// </summary>
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' As with CreatedOn, a value appears only when a caller or the constructor supplies one;
    ''' changing other properties does not touch it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As Nullable(Of DateTime))
            ' Stores the value without comparing it to CreatedOn, so a modification time earlier
            ' than the creation time is accepted.
            _LastModifiedOn = value
        End Set
    End Property

#End Region
End Class
End Namespace
