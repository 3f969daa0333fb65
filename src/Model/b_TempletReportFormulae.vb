' A data holder for one formula record linked to a report column and a report row, plus creation
' and modification audit values. Each property carries an AdDbColumnInfoAttribute that describes
' its database column: type, size, nullability, key role and foreign-key target. An instance is
' filled either field by field through the properties or all at once through the full constructor.
' Neither path validates anything, so the column rules in the attributes are not enforced in this
' class.
Imports System
Imports System.Data
Namespace Model

Public Class b_TempletReportFormulae

    ''' <summary>
    ''' Leaves every field unset. The nullable fields have no value and Formula is Nothing until a
    ''' caller assigns them through the properties.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument straight into its backing field in parameter order. No checks run here,
    ''' so a Nothing formula or id is stored even though its attribute says AllowDbNull:=False.
    ''' </summary>
    Public Sub New(ByVal templetreportformulaid As System.Nullable(Of Int32), ByVal templetreportcolumnsid As System.Nullable(Of Int32), ByVal templetreportrowid As System.Nullable(Of Int32), ByVal formula As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _TempletReportFormulaId = templetreportformulaid
        _TempletReportColumnsId = templetreportcolumnsid
        _TempletReportRowId = templetreportrowid
        _Formula = formula
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Without a value until an id exists. The attribute below marks the column as identity,
    ''' auto-increment, read-only and primary key, so a new record normally has no id here.
    ''' </summary>
    Dim _TempletReportFormulaId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TempletReportFormulaId() As System.Nullable(Of Int32)
        Get
            Return _TempletReportFormulaId
        End Get

        Set(ByVal Value As System.Nullable(Of Int32))
            ' Stores the value as given. The property is Overridable, so a subclass may intercept
            ' or replace this assignment.
            _TempletReportFormulaId = Value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for the link to a report column. It is required by its attribute but nullable
    ''' in memory, so an unset link shows as no value rather than zero.
    ''' </summary>
    Dim _TempletReportColumnsId As System.Nullable(Of Int32)
    ''' <summary>
    ''' The foreign key points at column TempletColumnsId of b_TempletReportColumns, whose name
    ''' differs from this property's name. Code joining on this link must use that column name, not
    ''' TempletReportColumnsId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportColumnsId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TempletColumnsId", FkTableName:="b_TempletReportColumns", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TempletReportColumnsId() As System.Nullable(Of Int32)
        Get
            Return _TempletReportColumnsId
        End Get

        Set(ByVal Value As System.Nullable(Of Int32))
            _TempletReportColumnsId = Value
        End Set
    End Property

    Dim _TempletReportRowId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to TempletReportRowId in b_TempletReportRows. Together with the column link, it
    ''' places a formula at one row and column cell of a report template.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportRowId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TempletReportRowId", FkTableName:="b_TempletReportRows", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TempletReportRowId() As System.Nullable(Of Int32)
        Get
            Return _TempletReportRowId
        End Get

        Set(ByVal Value As System.Nullable(Of Int32))
            _TempletReportRowId = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain String rather than a Nullable, so a missing formula is represented by Nothing.
    ''' </summary>
    Dim _Formula As String
    ''' <summary>
    ''' The column is declared as varchar with size 200. The setter does not trim or check length,
    ''' so a longer string stays whole in memory and only meets that limit outside this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Formula", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Formula() As String
        Get
            Return _Formula
        End Get

        Set(ByVal Value As String)
            _Formula = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit field for who created the record. Unlike the three ids, its attribute has
    ''' AllowDbNull:=True, so leaving it without a value matches the column rules.
    ''' </summary>
    Dim _CreatedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get

        Set(ByVal Value As System.Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    Dim _CreatedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Mapped to a SQL datetime with precision 23 and scale 3, which is SqlDateTime in the
    ''' provider-specific type. A .NET DateTime carries finer ticks than that column stores.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get

        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit field for the last editor. It is optional like CreatedBy, and nothing in this class
    ''' updates it when other properties change.
    ''' </summary>
    Dim _LastModifiedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get

        Set(ByVal Value As System.Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    Dim _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Same datetime mapping as CreatedOn. Since no setter here touches it, any code changing the
    ''' record must set LastModifiedOn itself.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get

        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
