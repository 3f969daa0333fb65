' Holds one row of an appraisal-option table as a plain data object with seven fields and no
' behaviour beyond storing values. Each field is exposed through an Overridable property that
' reads or writes it directly, with no checks. Each property carries an AdDbColumnInfoAttribute
' recording the column name, database type, size, nullability and key flags, so code that reflects
' over the attribute can pair the property with its column. Values arrive either through the
' seven-argument constructor or through the setters after the parameterless constructor. Nothing
' in the class opens a connection or reads or writes the database.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Namespace Model
Public Class t_AppraisalOption

#Region "Member Variables"

    ''' <summary>
    ''' Nullable so that Nothing can stand for an id not yet assigned; the attribute marks this
    ''' column as identity and auto-increment.
    ''' </summary>
    Private _t_AppraisalOptionId As Integer?
    Private _Description As String
    Private _Remarks As String
    Private _CreatedBy As Integer?
    ''' <summary>
    ''' DateTime? lets an unset date stay Nothing rather than falling back to DateTime.MinValue.
    ''' </summary>
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?


#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing; callers fill the properties one by one afterwards.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are copied positionally into the fields. CreatedBy and LastModifiedBy are both
    ''' Integer?, and CreatedOn and LastModifiedOn are both DateTime?, so swapping either pair at a
    ''' call site compiles but stores the values in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal t_appraisaloptionid As Integer?, ByVal description As String, ByVal remarks As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
        _t_AppraisalOptionId = t_appraisaloptionid
        _Description = description
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The attribute says primary key, identity, read-only and no nulls, yet the property is
    ''' nullable and the setter accepts anything. The attribute only records metadata and does not
    ''' block a write here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="t_AppraisalOptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property t_AppraisalOptionId() As Integer?
        Get
            ' Overridable, so a derived class can replace the getter and setter; every property in
            ' the class follows this pattern.
            Return _t_AppraisalOptionId
        End Get
        Set(ByVal value As Integer?)
            _t_AppraisalOptionId = value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 100 and AllowDbNull False are recorded only. The setter still takes Nothing or a
    ''' 150-character string, so any length or null check has to happen wherever this value is
    ''' written out.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike Description, this column is marked nullable, with a recorded size of 255.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy share the same int metadata and differ only in column name.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn is the only column here marked HasDefaultValue True. Leaving the property Nothing
    ''' therefore does not by itself mean the stored column ends up empty.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime metadata as CreatedOn except that no default is declared. An unset value stays
    ''' Nothing for whatever reads the attribute.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

#End Region


End Class
End Namespace
