' Represents one row of a table that links an appraisal parameter to an appraisal option, with
' audit columns recording who created and last changed the link and when. Each public property
' wraps a private nullable field and carries a column-metadata attribute, which the imported
' mapper can read to tie the property to its column, type, key and foreign-key target. The class
' has no logic of its own: every value goes in and out as set, and Nothing stands for a missing or
' database-null value.
Imports Pelravia.Practices.EnterpriseLibrary.Data.Mapper.Attributes
Imports System.Data.SqlTypes

Namespace Model
Public Class t_ParameterOption
    ''' <summary>
    ''' Every field is nullable, so an instance can hold a row before the database has assigned
    ''' values, for example a new link that has no generated key yet.
    ''' </summary>
    Private _ParameterOptionId As Integer?
    Private _AppraisalParamenterId As Integer?
    Private _AppraisalOptionId As Integer?
    Private _CreatedBy As Integer?
    Private _CreatedOn As Date?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As Date?

    ''' <summary>
    ''' Leaves all seven fields as Nothing, so the caller must set both foreign keys before saving,
    ''' because their attributes declare AllowDbNull False.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Takes values in column order and copies each one to its field without checks. This suits
    ''' rebuilding an entity from an existing row, where the key and audit values are already known.
    ''' </summary>
    Sub New(ByVal parameteroptionid As Integer?, ByVal appraisalparamenterid As Integer?, ByVal appraisaloptionid As Integer?, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
        _ParameterOptionId = parameteroptionid
        _AppraisalParamenterId = appraisalparamenterid
        _AppraisalOptionId = appraisaloptionid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Marked as an identity, auto-increment, read-only primary key. The database generates this
    ''' value on insert, so a value set here before insert isn't meant to be written. After a save,
    ''' it is the value that identifies the row.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="ParameterOptionId", DbType:=DbType.Int32, CoreDbType:="int", IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataType:=GetType(Integer), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsPrimaryKey:=True, IsReadOnly:=True, IsForeignKey:=False, ProviderSpecificDataType:=GetType(SqlInt32), ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property ParameterOptionId() As Integer?
        Get
            Return _ParameterOptionId
        End Get
        Set(ByVal value As Integer?)
            _ParameterOptionId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to column AppraisalParameterId of t_AppraisalParameter. The property and column
    ''' spelling here differs from the target column's spelling, so a mapper that matches by name
    ''' must use the attribute's ColumnName.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="AppraisalParamenterId", DbType:=DbType.Int32, CoreDbType:="int", IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Integer), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AppraisalParameterId", FkTableName:="t_AppraisalParameter", ProviderSpecificDataType:=GetType(SqlInt32), ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing)> _
    Public Overridable Property AppraisalParamenterId() As Integer?
        Get
            Return _AppraisalParamenterId
        End Get
        Set(ByVal value As Integer?)
            _AppraisalParamenterId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key into t_AppraisalOption. Together with AppraisalParamenterId, it forms the
    ''' parameter-to-option link that this row records.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="AppraisalOptionId", DbType:=DbType.Int32, CoreDbType:="int", IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Integer), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="t_AppraisalOptionId", FkTableName:="t_AppraisalOption", ProviderSpecificDataType:=GetType(SqlInt32), ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing)> _
    Public Overridable Property AppraisalOptionId() As Integer?
        Get
            Return _AppraisalOptionId
        End Get
        Set(ByVal value As Integer?)
            _AppraisalOptionId = value
        End Set
    End Property

    ''' <summary>
    ''' Audit field that allows null, with no declared default, so it stays Nothing unless the
    ''' caller sets it.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="CreatedBy", DbType:=DbType.Int32, CoreDbType:="int", IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Integer), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, ProviderSpecificDataType:=GetType(SqlInt32), ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' It is the only column here whose attribute declares a database default. It maps to SQL
    ''' datetime, which covers a narrower range than .NET Date and keeps three fractional-second
    ''' digits, so values like Date.MinValue can't be stored.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="CreatedOn", DbType:=DbType.DateTime, CoreDbType:="datetime", IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Date), ColumnSize:=8, NumericPrecision:=23, NumericScale:=3, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, ProviderSpecificDataType:=GetType(SqlDateTime), HasDefaultValue:=True, DefaultValue:=0, ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property CreatedOn() As Date?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Date?)
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable audit field. It has no declared default, so it is set only when a caller supplies a
    ''' value.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="LastModifiedBy", DbType:=DbType.Int32, CoreDbType:="int", IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Integer), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, ProviderSpecificDataType:=GetType(SqlInt32), ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' It has the same datetime range and precision limits as CreatedOn but declares no database
    ''' default, so it stays null until a caller sets it.
    ''' </summary>
    <AdDbColumnInfo(ColumnName:="LastModifiedOn", DbType:=DbType.DateTime, CoreDbType:="datetime", IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Date), ColumnSize:=8, NumericPrecision:=23, NumericScale:=3, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, ProviderSpecificDataType:=GetType(SqlDateTime), ColumnDescription:="", ColumnOrdinal:=0, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property LastModifiedOn() As Date?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Date?)
            _LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
