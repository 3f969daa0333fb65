' Holds one row that pairs a loan annex with a periodic column. It keeps seven nullable fields and
' exposes each through an overridable property. Each property carries AdDbColumnInfoAttribute
' metadata describing its database column: type, size, nullability, key role and, for the two
' foreign keys, the referenced table and column. Values arrive either through the seven-argument
' constructor or through the setters. Neither path validates or converts anything, so a field
' holds exactly what was last assigned.
Option Strict On
Option Explicit On 
Option Infer Off

Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.Bank.Model


Namespace Model
Public Class p_LoanAnnexPeriodicCol


#Region "Private Member Variables"
    ''' <summary>
    ''' Each field is Nullable, so Nothing (HasValue False) stands for "no value yet". This is
    ''' distinct from zero or DateTime.MinValue, which are real values.
    ''' </summary>
    Private _LoanAnnexPeriodicColId As System.Nullable(Of Integer)
    Private _PeriodicColId As System.Nullable(Of Integer)
    Private _LoanAnnexId As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves all seven fields as Nothing, so callers fill the object property by property
    ''' afterwards.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are copied positionally into the fields in declared order. Five of them share the
    ''' type Nullable(Of Integer), so swapping two (say loanannexid and periodiccolid) still
    ''' compiles under Option Strict. It silently links the wrong rows.
    ''' </summary>
    Public Sub New(ByVal loanannexperiodiccolid As System.Nullable(Of Integer), ByVal periodiccolid As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _LoanAnnexPeriodicColId = loanannexperiodiccolid
        _PeriodicColId = periodiccolid
        _LoanAnnexId = loanannexid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Describes the primary key as an identity, auto-increment, read-only, non-null int. The
    ''' property still has a public setter, so the attribute, not the code, is what marks it as not
    ''' meant to be written. Every column in this class is described with ColumnOrdinal 0, so
    ''' ColumnName, not the ordinal, is what tells the columns apart.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexPeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexPeriodicColId() As System.Nullable(Of Integer)
        Get
            Return _LoanAnnexPeriodicColId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LoanAnnexPeriodicColId = Value
        End Set
    End Property

    ''' <summary>
    ''' Described as a non-null foreign key to p_PeriodicCol.PeriodicColId. The property type still
    ''' accepts Nothing, so the object can hold a value the described column would not allow.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="PeriodicColId", FkTableName:="p_PeriodicCol", NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PeriodicColId() As System.Nullable(Of Integer)
        Get
            Return _PeriodicColId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _PeriodicColId = Value
        End Set
    End Property

    ''' <summary>
    ''' Described as a non-null foreign key to p_LoanAnnex.LoanAnnexId. Like PeriodicColId, it can
    ''' still be Nothing in memory even though the column is described as not allowing nulls.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexId", FkTableName:="p_LoanAnnex", NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexId() As System.Nullable(Of Integer)
        Get
            Return _LoanAnnexId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LoanAnnexId = Value
        End Set
    End Property

    ''' <summary>
    ''' The four audit columns from here on are the only ones described with AllowDbNull True. For
    ''' them, Nothing matches what the column itself permits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to SQL Server datetime, precision 23 and scale 3. That type stores time in steps of
    ''' about 3.33 ms, so a value like 12:00:00.001 would come back as 12:00:00.000 after a round
    ''' trip. An in-memory DateTime can therefore differ slightly from what is read back.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Paired with LastModifiedOn. The class sets neither itself, so whoever updates the row must
    ''' assign both.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime description as CreatedOn, with the same millisecond rounding on a database
    ''' round trip.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property


#End Region


End Class
End Namespace
