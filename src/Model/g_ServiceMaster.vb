' Holds the values of one service record as an in-memory object: an identifier, a name, a code, an
' amount, and two pairs of a head id with an amount, labelled asset and income. Each value lives
' in a private field. That field is filled either by the eight-argument constructor or through its
' property. Every getter and setter reads or writes that field directly, with no checks. Column
' metadata for each value (database type, size, nullability and key flags) is attached to the
' properties as AdDbColumnInfoAttribute arguments. The code itself does not enforce it.
Namespace Model
''' <summary>
''' Inherits AdEntity, so any shared behaviour comes from that base. Every property is Overridable,
''' so a derived type may replace how any single value is read or written.
''' </summary>
Public Class g_ServiceMaster
    Inherits AdEntity
    ''' <summary>
    ''' Backing field for the key value. It stays Nothing until a caller assigns one. The column
    ''' metadata marks it as identity, auto-increment, primary key and read-only.
    ''' </summary>
    Private _ServiceId As Nullable(Of Integer)
    ''' <summary>
    ''' Column metadata limits this text to 100 characters of varchar and disallows database nulls.
    ''' The setter neither trims nor checks length, so a longer string or Nothing is still accepted
    ''' in memory.
    ''' </summary>
    Private _NAME As String
    ''' <summary>
    ''' Optional text with a metadata size of 50. Unlike NAME, its column is marked as allowing
    ''' nulls.
    ''' </summary>
    Private _Code As String
    ''' <summary>
    ''' The three nullable Decimal fields map to money columns whose metadata allows nulls. Nothing
    ''' therefore means the amount has no value, which is distinct from an amount of zero.
    ''' </summary>
    Private _Amount As Nullable(Of Decimal)
    ''' <summary>
    ''' The two head id fields are nullable Integers, while their column metadata disallows nulls.
    ''' Nothing can be held here in memory, but a value is needed before the object matches that
    ''' column rule.
    ''' </summary>
    Private _AssetHeadId As Nullable(Of Integer)
    Private _AssetAmount As Nullable(Of Decimal)
    Private _IncomeHeadId As Nullable(Of Integer)
    Private _IncomeAmount As Nullable(Of Decimal)
    ''' <summary>
    ''' Leaves all eight fields at their defaults, so every property reads as Nothing until it is
    ''' set.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies each argument into its matching field in declaration order, with no validation or
    ''' conversion. Passing Nothing for serviceid suits a record whose key has not been assigned
    ''' yet.
    ''' </summary>
    Public Sub New(ByVal serviceid As Nullable(Of Integer), ByVal name As String, ByVal code As String, ByVal amount As Nullable(Of Decimal), ByVal assetheadid As Nullable(Of Integer), ByVal assetamount As Nullable(Of Decimal), ByVal incomeheadid As Nullable(Of Integer), ByVal incomeamount As Nullable(Of Decimal))
        Me._ServiceId = serviceid
        Me._NAME = name
        Me._Code = code
        Me._Amount = amount
        Me._AssetHeadId = assetheadid
        Me._AssetAmount = assetamount
        Me._IncomeHeadId = incomeheadid
        Me._IncomeAmount = incomeamount
    End Sub
    ''' <summary>
    ''' ServiceId
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ServiceId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ServiceId() As Nullable(Of Integer)
        Get
            ' Returns Nothing when no key has been set, so callers must check HasValue before
            ' using .Value.
            Return _ServiceId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ServiceId = value
        End Set
    End Property
    ''' <summary>
    ''' NAME
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="NAME", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property NAME() As String
        Get
            Return _NAME
        End Get
        Set(ByVal value As String)
            ' Stores the reference as given; an empty string and Nothing remain distinct values.
            _NAME = value
        End Set
    End Property
    ''' <summary>
    ''' Code
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property
    ''' <summary>
    ''' Amount
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' Assigning Nothing clears the amount rather than setting it to zero.
            _Amount = value
        End Set
    End Property
    ''' <summary>
    ''' AssetHeadId
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AssetHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AssetHeadId() As Nullable(Of Integer)
        Get
            Return _AssetHeadId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Accepts any Integer, including zero or negatives. Nothing checks that the id refers
            ' to an existing head.
            _AssetHeadId = value
        End Set
    End Property
    ''' <summary>
    ''' AssetAmount
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AssetAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property AssetAmount() As Nullable(Of Decimal)
        Get
            Return _AssetAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _AssetAmount = value
        End Set
    End Property
    ''' <summary>
    ''' IncomeHeadId
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="IncomeHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property IncomeHeadId() As Nullable(Of Integer)
        Get
            ' Returns the income head id exactly as stored, Nothing included.
            Return _IncomeHeadId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _IncomeHeadId = value
        End Set
    End Property
    ''' <summary>
    ''' IncomeAmount
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="IncomeAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property IncomeAmount() As Nullable(Of Decimal)
        Get
            ' Returns the stored value unchanged, Nothing included. No default amount is
            ' substituted.
            Return _IncomeAmount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' The last of the eight setters. Like the others, it overwrites the field without
            ' comparing it to the old value or raising any notification.
            _IncomeAmount = value
        End Set
    End Property
End Class
End Namespace
