' Holds one locker-visit record as a plain data object, with one nullable property per database
' column and a private backing field behind each. Every property carries an AdDbColumnInfo
' attribute whose arguments record the column name, database type, size, nullability and key or
' foreign-key links. State lives only in the ten fields, which either constructor fills or callers
' set one property at a time. Nothing here validates or cross-checks values, so any combination,
' including all Nothing, can be stored.
Option Strict On
Imports System

Imports Pelravia.Bank.Model
Namespace Model

#Region "k_LockerVisiting"
''' <summary>
''' This object represents the properties and methods of a k_LockerVisiting.
''' </summary>
Public Class k_LockerVisiting

    ''' <summary>
    ''' Leaves all ten fields at their Nullable default with HasValue False, so an instance can be
    ''' created empty and filled through the setters afterwards.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field by position with no checks. Four of the first five
    ''' parameters share the type Nullable(Of Integer), and five are Nullable(Of DateTime). Swapping
    ''' two arguments of the same type, for example lockervisitingid with nomineeoperatorid, still
    ''' compiles and stores the wrong ids without any error.
    ''' </summary>
    Public Sub New(ByVal lockervisitingid As Nullable(Of Integer), ByVal nomineeoperatorid As Nullable(Of Integer), ByVal lockerissueid As Nullable(Of Integer), ByVal intime As Nullable(Of DateTime), ByVal outtime As Nullable(Of DateTime), ByVal entrydate As Nullable(Of DateTime), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _LockerVisitingId = lockervisitingid
        _NomineeOperatorId = nomineeoperatorid
        _LockerIssueId = lockerissueid
        _Intime = intime
        _OutTime = outtime
        _EntryDate = entrydate
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The attribute marks this column as the primary key, identity, auto-increment, read-only and
    ''' not nullable. The CLR type is still nullable and the setter accepts any value, so an
    ''' instance can hold Nothing here until something assigns an id.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerVisitingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LockerVisitingId() As Nullable(Of Integer)
        Get
            ' Returns the stored Nullable as it is. A caller that reads .Value while HasValue is
            ' False gets an InvalidOperationException, so HasValue must be checked first.
            Return _LockerVisitingId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LockerVisitingId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the key. Only the constructor and the setter above write to it.
    ''' </summary>
    Private _LockerVisitingId As Nullable(Of Integer)

    ''' <summary>
    ''' The attribute ties this column to NomineeOperatorId in the k_NomineeOperator table and
    ''' allows a null. The object itself never checks that the referenced row exists.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NomineeOperatorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="NomineeOperatorId", FkTableName:="k_NomineeOperator", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property NomineeOperatorId() As Nullable(Of Integer)
        Get
            Return _NomineeOperatorId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _NomineeOperatorId = value
        End Set
    End Property
    Private _NomineeOperatorId As Nullable(Of Integer)

    ''' <summary>
    ''' Foreign key to LockerIssueId in k_LockerIssue, nullable like the one above. Its value is
    ''' kept apart from NomineeOperatorId, and nothing here checks that the two ids belong to each
    ''' other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerIssueId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LockerIssueId", FkTableName:="k_LockerIssue", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LockerIssueId() As Nullable(Of Integer)
        Get
            Return _LockerIssueId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LockerIssueId = value
        End Set
    End Property
    Private _LockerIssueId As Nullable(Of Integer)

    ''' <summary>
    ''' Intime and OutTime are independent nullable values. No code here requires OutTime to follow
    ''' Intime, or either one to be set, so an OutTime earlier than Intime is stored as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="Intime", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property Intime() As Nullable(Of DateTime)
        Get
            Return _Intime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the value unchanged, including its Kind and any sub-millisecond part. The
            ' attribute describes the column as SQL datetime with scale 3, so finer precision may
            ' not survive a round trip to the column.
            _Intime = value
        End Set
    End Property
    Private _Intime As Nullable(Of DateTime)

    ''' <summary>
    ''' Same datetime column metadata as Intime. A visit with Intime set and OutTime still Nothing
    ''' is a valid state for this object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="OutTime", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property OutTime() As Nullable(Of DateTime)
        Get
            Return _OutTime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _OutTime = value
        End Set
    End Property
    Private _OutTime As Nullable(Of DateTime)

    ''' <summary>
    ''' A third datetime column that is kept apart from Intime and OutTime. Nothing here derives it
    ''' from either of them, and the setter accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EntryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property EntryDate() As Nullable(Of DateTime)
        Get
            Return _EntryDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _EntryDate = value
        End Set
    End Property
    Private _EntryDate As Nullable(Of DateTime)

    ''' <summary>
    ''' Holds an integer id with no foreign-key link declared in its attribute, unlike
    ''' NomineeOperatorId and LockerIssueId.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Integer)

    ''' <summary>
    ''' Creation timestamp, using the same datetime metadata as the other date columns. Nothing in
    ''' this class fills it in automatically, so it stays Nothing unless the constructor or a caller
    ''' supplies it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Integer column with no declared foreign key, paired with LastModifiedOn below. Setting one
    ''' of the two never changes the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifyBy() As Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifyBy = value
        End Set
    End Property
    Private _LastModifyBy As Nullable(Of Integer)

    ''' <summary>
    ''' Last of the ten columns. Like every other property it is Overridable, so a derived class can
    ''' replace the getter or setter logic while keeping this attribute metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field read and written only through the property above and the full constructor.
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of DateTime)

End Class
#End Region

End Namespace
