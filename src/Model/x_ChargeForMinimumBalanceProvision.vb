' Holds one minimum-balance charge record as plain nullable values, one property per database
' column, with each property carrying an AdDbColumnInfoAttribute that records the column's name,
' DbType, SQL Server type, size, nullability and key flags. System.Data supplies the DbType values
' and System.Data.SqlTypes the provider-specific types named in those attributes. An instance is
' filled in one of two ways: the empty constructor followed by property setters, or the
' fifteen-argument constructor. Both write the same private backing fields. No member validates,
' converts or computes anything, so any rule linking balances, charges, dates or the close flag
' has to be applied by the code that uses the class.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a subclass can intercept any single column. Every field is
    ''' a Nullable structure, so Nothing can mark a value that has not been set yet. The class has
    ''' no equality, copying or validation logic of its own.
    ''' </summary>
    Public Class x_ChargeForMinimumBalanceProvision

#Region "Variables and objects"
    
        
        
        ''' <summary>
        ''' Starts as Nothing until a value is assigned. The property's attribute describes this
        ''' column as an identity, auto-increment primary key, which SQL Server numbers itself on
        ''' insert.
        ''' </summary>
        Private _ChargeForMinimumBalanceProvisionId As  Integer ?
        Private _OrgElementId As  Integer ?
        ''' <summary>
        ''' _OrgElementId, _AccountHeadId and _AccountId are plain Integer? values. No check here
        ''' ties them to existing rows or to each other.
        ''' </summary>
        Private _AccountHeadId As  Integer ?
        Private _AccountId As  Integer ?
        ''' <summary>
        ''' _Balance, _MinimumBalance and _Charge are Decimal? values mapped to SQL Server money.
        ''' Nothing in this class compares one amount with another or derives one from the others.
        ''' </summary>
        Private _Balance As  Decimal ?
        Private _MinimumBalance As  Decimal ?
        ''' <summary>
        ''' Kept under the column's own spelling. It is an Integer? with no range check, so zero or
        ''' negative counts pass through unchanged.
        ''' </summary>
        Private _Occurance As  Integer ?
        Private _Charge As  Decimal ?
        ''' <summary>
        ''' The class never compares _FromDate with _TODate, so an instance whose end date precedes
        ''' its start date is accepted as is.
        ''' </summary>
        Private _FromDate As  DateTime ?
        Private _TODate As  DateTime ?
        ''' <summary>
        ''' Holds three states: True, False or Nothing. The column is bit and declared non-null, so
        ''' only the first two have a column value to map to.
        ''' </summary>
        Private _IsCloseAccountIfZeroBalance As  Boolean ?
        ''' <summary>
        ''' The four audit fields are the only ones whose columns allow NULL. Nothing is therefore a
        ''' storable value for them, and this class never fills them in automatically.
        ''' </summary>
        Private _CreatedBy As  Integer ?
        Private _CreatedOn As  DateTime ?
        Private _LastModifiedBy As  Integer ?
        Private _LastModifiedOn As  DateTime ?
    
#End Region


#Region "Constructors"
        
        ''' <summary>
        ''' Leaves every field Nothing, including the identity. Callers then assign properties one
        ''' at a time.
        ''' </summary>
        Public Sub New()
        
        End Sub
        
        ''' <summary>
        ''' Arguments are positional, and several neighbours share a type: the four leading Integer?
        ''' ids and the three Decimal? amounts. Swapping two of them therefore compiles without
        ''' complaint and stores values under the wrong columns. For example, New(Nothing, 3, 7, 12,
        ''' ...) sets ChargeForMinimumBalanceProvisionId to Nothing, OrgElementId to 3,
        ''' AccountHeadId to 7 and AccountId to 12.
        ''' </summary>
        Public Sub New( _
                ByVal chargeforminimumbalanceprovisionid As  Integer? , _
                ByVal orgelementid As  Integer? , _
                ByVal accountheadid As  Integer? , _
                ByVal accountid As  Integer? , _
                ByVal balance As  Decimal? , _
                ByVal minimumbalance As  Decimal? , _
                ByVal occurance As  Integer? , _
                ByVal charge As  Decimal? , _
                ByVal fromdate As  DateTime? , _
                ByVal todate As  DateTime? , _
                ByVal iscloseaccountifzerobalance As  Boolean? , _
                ByVal createdby As  Integer? , _
                ByVal createdon As  DateTime? , _
                ByVal lastmodifiedby As  Integer? , _
                ByVal lastmodifiedon As  DateTime? _
            )
            
            ' Each argument is copied straight into its field with no check, so Nothing, negative
            ' or out-of-range values are kept exactly as passed.
            Me._ChargeForMinimumBalanceProvisionId = chargeforminimumbalanceprovisionid
            Me._OrgElementId = orgelementid
            Me._AccountHeadId = accountheadid
            Me._AccountId = accountid
            Me._Balance = balance
            Me._MinimumBalance = minimumbalance
            Me._Occurance = occurance
            Me._Charge = charge
            Me._FromDate = fromdate
            Me._TODate = todate
            Me._IsCloseAccountIfZeroBalance = iscloseaccountifzerobalance
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub
#End Region

    
        ''' <summary>
        ''' The attribute marks this column as an int identity primary key, read-only and non-null.
        ''' The setter below still stores whatever it is given, including Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChargeForMinimumBalanceProvisionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property ChargeForMinimumBalanceProvisionId() As  Integer ?
            Get
            
                Return Me._ChargeForMinimumBalanceProvisionId
            End Get
            Set(ByVal value As  Integer ? )
                Me._ChargeForMinimumBalanceProvisionId = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' OrgElementId, AccountHeadId and AccountId share the same int attribute shape:
        ''' AllowDbNull False and IsForeignKey False, with FkTableName and FkColumnName Nothing. The
        ''' metadata therefore records no link to another table for these ids.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property OrgElementId() As  Integer ?
            Get
            
                ' A pass-through read: a record built with the empty constructor returns Nothing
                ' here until the setter runs.
                Return Me._OrgElementId
            End Get
            Set(ByVal value As  Integer ? )
                Me._OrgElementId = value
            End Set
        End Property
        

    
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property AccountHeadId() As  Integer ?
            Get
            
                Return Me._AccountHeadId
            End Get
            Set(ByVal value As  Integer ? )
                Me._AccountHeadId = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Same int mapping as the two ids above. The value stored is independent of AccountHeadId,
        ''' and this class does not check that the two belong together.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property AccountId() As  Integer ?
            Get
            
                Return Me._AccountId
            End Get
            Set(ByVal value As  Integer ? )
                Me._AccountId = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Declared as money with SqlMoney as the provider type. Money keeps four decimal places
        ''' and a fixed range, so a Decimal such as 12.34567 cannot be held exactly and a
        ''' sufficiently large Decimal falls outside what the column can store.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")>  Public Overridable Property Balance() As  Decimal ?
            Get
            
                Return Me._Balance
            End Get
            Set(ByVal value As  Decimal ? )
                Me._Balance = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Stored separately from Balance. Whether Balance sits below this threshold is not decided
        ''' anywhere in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MinimumBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")>  Public Overridable Property MinimumBalance() As  Decimal ?
            Get
            
                Return Me._MinimumBalance
            End Get
            Set(ByVal value As  Decimal ? )
                Me._MinimumBalance = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Getter and setter are plain pass-throughs, so any limit or count this value implies must
        ''' be enforced by the caller.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Occurance", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property Occurance() As  Integer ?
            Get
            
                Return Me._Occurance
            End Get
            Set(ByVal value As  Integer ? )
                Me._Occurance = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Same money mapping as Balance. There is no sign check, so a negative charge is kept as
        ''' given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Charge", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")>  Public Overridable Property Charge() As  Decimal ?
            Get
            
                Return Me._Charge
            End Get
            Set(ByVal value As  Decimal ? )
                Me._Charge = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Mapped to SQL Server datetime, which rounds the milliseconds part to steps of about 3.33
        ''' ms and has a lower bound far above DateTime.MinValue. A value read back can differ
        ''' slightly from the one written, and a default DateTime (as opposed to Nothing) falls
        ''' below that range.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")>  Public Overridable Property FromDate() As  DateTime ?
            Get
            
                Return Me._FromDate
            End Get
            Set(ByVal value As  DateTime ? )
                Me._FromDate = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' The ColumnName in the attribute carries the column's spelling, TODate, separately from
        ''' the property name. Both keep the same casing here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TODate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")>  Public Overridable Property TODate() As  DateTime ?
            Get
            
                Return Me._TODate
            End Get
            Set(ByVal value As  DateTime ? )
                Me._TODate = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Mapped to bit with ColumnSize 1. Only the flag is stored; no code in this class reads
        ''' Balance or closes an account.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsCloseAccountIfZeroBalance", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")>  Public Overridable Property IsCloseAccountIfZeroBalance() As  Boolean ?
            Get
            
                Return Me._IsCloseAccountIfZeroBalance
            End Get
            Set(ByVal value As  Boolean ? )
                Me._IsCloseAccountIfZeroBalance = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Declared with AllowDbNull True, unlike every column above it, so Nothing has a column
        ''' value to map to.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property CreatedBy() As  Integer ?
            Get
            
                Return Me._CreatedBy
            End Get
            Set(ByVal value As  Integer ? )
                Me._CreatedBy = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Same datetime mapping and 3.33 ms rounding as FromDate, but nullable. Nothing here sets
        ''' it to the current time.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")>  Public Overridable Property CreatedOn() As  DateTime ?
            Get
            
                Return Me._CreatedOn
            End Get
            Set(ByVal value As  DateTime ? )
                Me._CreatedOn = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Nullable int like CreatedBy. Assigning it does not touch LastModifiedOn, so callers must
        ''' update the two together.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")>  Public Overridable Property LastModifiedBy() As  Integer ?
            Get
            
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As  Integer ? )
                Me._LastModifiedBy = value
            End Set
        End Property
        

    
        ''' <summary>
        ''' Same nullable datetime mapping as CreatedOn. The class never compares it with CreatedOn,
        ''' so an earlier modification time is accepted.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False , DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")>  Public Overridable Property LastModifiedOn() As  DateTime ?
            Get
            
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As  DateTime ? )
                Me._LastModifiedOn = value
            End Set
        End Property
        
    End Class

End Namespace
