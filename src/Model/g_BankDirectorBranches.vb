' Holds one row that links a bank director to an org element, plus who created and last changed it
' and when. Each property reads and writes its own private nullable field and carries an
' AdDbColumnInfo attribute giving the matching column's type, size, nullability, key and
' foreign-key details. The class never reads those attributes and checks no values, so every rule
' the attributes describe is left to whatever code consumes them. Either construct empty and set
' properties one by one, or pass all seven values at once.
Imports System
Imports AdDataAccessComponent

Namespace Model
Public Class g_BankDirectorBranches

    ''' <summary>
    ''' Leaves all seven fields unset, so every property returns Nothing (HasValue False) until
    ''' assigned, including the non-null key and foreign-key columns.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field with no checks. Because six of the seven
    ''' parameters share the type Integer?, swapping two of them still compiles. For example,
    ''' calling New(Nothing, 5, 9, …) stores director 5 and element 9, while New(Nothing, 9, 5, …)
    ''' stores them the other way round.
    ''' </summary>
    Public Sub New(ByVal bankdirectorbranchid As Nullable(Of Integer), ByVal bankdirectorid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _BankDirectorBranchId = bankdirectorbranchid
        _BankDirectorId = bankdirectorid
        _OrgElementId = orgelementid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The attribute marks the column as identity, auto-increment, primary key and read-only, with
    ''' nulls disallowed. The property is still Nullable and has a public setter, so an instance can
    ''' hold Nothing or any caller-chosen number here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,
    ColumnDescription:="",
    ColumnName:="BankDirectorBranchId",
    ColumnOrdinal:=0,
    ColumnSize:=4,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=False,
    IsIdentity:=True,
    IsAutoIncrement:=True,
    DataTypeName:=Nothing,
    DataType:=GetType(Integer),
    IsPrimaryKey:=True,
    HasDefaultValue:=False,
    DefaultValue:=Nothing,
    IsReadOnly:=True,
    IsForeignKey:=False,
    FkColumnName:=Nothing,
    FkTableName:=Nothing,
    NumericPrecision:=10,
    NumericScale:=255,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
    CoreDbType:="int")>
    Public Overridable Property BankDirectorBranchId() As Nullable(Of Integer)
        Get
            ' Nullable(Of Integer) is a value type, so the caller receives a copy, and changing
            ' that copy leaves the field as it was.
            Dim IdentifierVar As Nullable(Of Integer)
            IdentifierVar = _BankDirectorBranchId
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BankDirectorBranchId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing store for the key. The only writers are the full constructor and the setter above.
    ''' </summary>
    Private _BankDirectorBranchId As Nullable(Of Integer)

    ''' <summary>
    ''' Foreign key to BankDirectorId in g_BankDirectors, with nulls disallowed by the column.
    ''' Nothing here checks that the id exists or is present.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,
    ColumnDescription:="",
    ColumnName:="BankDirectorId",
    ColumnOrdinal:=0,
    ColumnSize:=4,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=False,
    IsIdentity:=False,
    IsAutoIncrement:=False,
    DataTypeName:=Nothing,
    DataType:=GetType(Integer),
    IsPrimaryKey:=False,
    HasDefaultValue:=False,
    DefaultValue:=Nothing,
    IsReadOnly:=False,
    IsForeignKey:=True,
    FkColumnName:="BankDirectorId",
    FkTableName:="g_BankDirectors",
    NumericPrecision:=10,
    NumericScale:=255,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
    CoreDbType:="int")>
    Public Overridable Property BankDirectorId() As Nullable(Of Integer)
        Get
            Dim IdentifierVar As Nullable(Of Integer)
            IdentifierVar = _BankDirectorId
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BankDirectorId = value
        End Set
    End Property
    Private _BankDirectorId As Nullable(Of Integer)

    ''' <summary>
    ''' Foreign key to OrgElementId in g_OrgElement. It is declared the same way as BankDirectorId,
    ''' so this pair of ids is what ties a director to an element.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,
    ColumnDescription:="",
    ColumnName:="OrgElementId",
    ColumnOrdinal:=0,
    ColumnSize:=4,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=False,
    IsIdentity:=False,
    IsAutoIncrement:=False,
    DataTypeName:=Nothing,
    DataType:=GetType(Integer),
    IsPrimaryKey:=False,
    HasDefaultValue:=False,
    DefaultValue:=Nothing,
    IsReadOnly:=False,
    IsForeignKey:=True,
    FkColumnName:="OrgElementId",
    FkTableName:="g_OrgElement",
    NumericPrecision:=10,
    NumericScale:=255,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
    CoreDbType:="int")>
    Public Overridable Property OrgElementId() As Nullable(Of Integer)
        Get
            Dim IdentifierVar As Nullable(Of Integer)
            IdentifierVar = _OrgElementId
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _OrgElementId = value
        End Set
    End Property
    Private _OrgElementId As Nullable(Of Integer)

    ''' <summary>
    ''' Audit column that allows nulls. It is stored as a bare Integer with no foreign-key metadata,
    ''' so the attribute names no table for it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,
    ColumnDescription:="",
    ColumnName:="CreatedBy",
    ColumnOrdinal:=0,
    ColumnSize:=4,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=True,
    IsIdentity:=False,
    IsAutoIncrement:=False,
    DataTypeName:=Nothing,
    DataType:=GetType(Integer),
    IsPrimaryKey:=False,
    HasDefaultValue:=False,
    DefaultValue:=Nothing,
    IsReadOnly:=False,
    IsForeignKey:=False,
    FkColumnName:=Nothing,
    FkTableName:=Nothing,
    NumericPrecision:=10,
    NumericScale:=255,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
    CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Dim IdentifierVar As Nullable(Of Integer)
            IdentifierVar = _CreatedBy
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Integer)

    ''' <summary>
    ''' This is the only attribute in the class with HasDefaultValue True. The class itself never
    ''' fills in that default, so the field stays Nothing unless a constructor or setter supplies a
    ''' value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime,
    ColumnDescription:="",
    ColumnName:="CreatedOn",
    ColumnOrdinal:=0,
    ColumnSize:=8,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=True,
    IsIdentity:=False,
    IsAutoIncrement:=False,
    DataTypeName:=Nothing,
    DataType:=GetType(Date),
    IsPrimaryKey:=False,
    HasDefaultValue:=True,
    DefaultValue:=0,
    IsReadOnly:=False,
    IsForeignKey:=False,
    FkColumnName:=Nothing,
    FkTableName:=Nothing,
    NumericPrecision:=23,
    NumericScale:=3,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
    CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Dim IdentifierVar As Nullable(Of DateTime)
            IdentifierVar = _CreatedOn
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Nullable audit column with no default, declared like CreatedBy.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,
    ColumnDescription:="",
    ColumnName:="LastModifiedBy",
    ColumnOrdinal:=0,
    ColumnSize:=4,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=True,
    IsIdentity:=False,
    IsAutoIncrement:=False,
    DataTypeName:=Nothing,
    DataType:=GetType(Integer),
    IsPrimaryKey:=False,
    HasDefaultValue:=False,
    DefaultValue:=Nothing,
    IsReadOnly:=False,
    IsForeignKey:=False,
    FkColumnName:=Nothing,
    FkTableName:=Nothing,
    NumericPrecision:=10,
    NumericScale:=255,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
    CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Dim IdentifierVar As Nullable(Of Integer)
            IdentifierVar = _LastModifiedBy
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Integer)

    ''' <summary>
    ''' Nullable datetime with no recorded default, unlike CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime,
    ColumnDescription:="",
    ColumnName:="LastModifiedOn",
    ColumnOrdinal:=0,
    ColumnSize:=8,
    IsUnique:=False,
    IsKey:=False,
    AllowDbNull:=True,
    IsIdentity:=False,
    IsAutoIncrement:=False,
    DataTypeName:=Nothing,
    DataType:=GetType(Date),
    IsPrimaryKey:=False,
    HasDefaultValue:=False,
    DefaultValue:=Nothing,
    IsReadOnly:=False,
    IsForeignKey:=False,
    FkColumnName:=Nothing,
    FkTableName:=Nothing,
    NumericPrecision:=23,
    NumericScale:=3,
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
    CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Dim IdentifierVar As Nullable(Of DateTime)
            IdentifierVar = _LastModifiedOn
            Return IdentifierVar
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the value as given. Nothing compares it with CreatedOn, so a modification
            ' time earlier than the creation time is accepted.
            _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As Nullable(Of DateTime)

End Class
End Namespace
