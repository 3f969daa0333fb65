' Holds one row of a formula definition as a plain object: an identity key, the owning annex, a
' first triple of contributor, heading and periodic-column ids, a parallel child triple, a
' constant, an operator, a sequence number, remarks, a status and four audit fields. Each property
' is a get/set pair over a Nullable backing field, with no validation, defaulting or change
' tracking between them. An AdDbColumnInfoAttribute on each property records its column name, SQL
' type, size, nullability and key or foreign-key target. No call order is required: either use the
' empty constructor and set properties, or pass all seventeen values positionally.
Imports Pelravia.Bank.Enumerations
Imports System.Data

Namespace Model
''' <summary>
''' Every property is Public Overridable, so a derived type can replace any getter or setter without
''' changing the stored fields.
''' </summary>
Public Class p_LoanAnnexColFormula

    ''' <summary>
    ''' Leaves every field as Nothing, including LoanAnnexId, SeqNo and Status, whose attributes say
    ''' AllowDbNull False; the object does not stop such a row from existing in memory.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes the seventeen values in the same order as the backing fields. Most are Nullable(Of
    ''' Int32), so swapping two ids, for example a heading id and a periodic-column id, compiles and
    ''' runs silently.
    ''' </summary>
    Public Sub New(ByVal loanannexcolformulaid As Nullable(Of Int32), ByVal loanannexid As Nullable(Of Int32), ByVal schemecontributorid As Nullable(Of Int32), ByVal loanannexcolheadingid As Nullable(Of Int32), ByVal loanannexperiodiccolid As Nullable(Of Int32), ByVal childschemecontributorid As Nullable(Of Int32), ByVal childloanannexcolheadingid As Nullable(Of Int32), ByVal childloanannexperiodiccolid As Nullable(Of Int32), ByVal constantvalue As Nullable(Of Decimal), ByVal operatorid As Nullable(Of Int32), ByVal seqno As Nullable(Of Int32), ByVal remarks As String, ByVal status As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

        ' The key is stored as given even though its attribute marks the column identity,
        ' auto-increment and read-only, so a value passed here stays on the object regardless of
        ' what the database would assign.
        Me._LoanAnnexColFormulaId = loanannexcolformulaid
        Me._LoanAnnexId = loanannexid
        Me._SchemeContributorId = schemecontributorid
        Me._LoanAnnexColHeadingId = loanannexcolheadingid
        Me._LoanAnnexPeriodicColId = loanannexperiodiccolid
        ' The child triple is assigned just like the first triple; the constructor does not check
        ' that either triple is complete or that they differ.
        Me._ChildSchemeContributorId = childschemecontributorid
        Me._ChildLoanAnnexColHeadingId = childloanannexcolheadingid
        Me._ChildLoanAnnexPeriodicColId = childloanannexperiodiccolid
        ' A Nothing constant stays Nothing; nothing here substitutes zero.
        Me._ConstantValue = constantvalue
        Me._OperatorId = operatorid
        Me._SeqNo = seqno
        ' Remarks is stored as given with no trimming or length check, although its attribute
        ' declares a size of 255.
        Me._Remarks = remarks
        Me._Status = status
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        ' All seventeen parameters are copied straight to their fields, with no defaulting of the
        ' audit fields to the current user or time.
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    Private _LoanAnnexColFormulaId As Nullable(Of Int32)
    ''' <summary>
    ''' Marks this column as primary key, identity, auto-increment, read-only and not nullable,
    ''' while the property type still permits Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexColFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexColFormulaId() As Nullable(Of Int32)
        Get
            Return Me._LoanAnnexColFormulaId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Setters here and below only store the value; no range, null or foreign-key check is
            ' made at assignment.
            Me._LoanAnnexColFormulaId = value
        End Set
    End Property

    Private _LoanAnnexId As Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to LoanAnnexId in p_LoanAnnex and declared not nullable, so a row with Nothing
    ''' here does not meet its own column metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexId", FkTableName:="p_LoanAnnex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexId() As Nullable(Of Int32)
        Get
            Return Me._LoanAnnexId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LoanAnnexId = value
        End Set
    End Property

    Private _SchemeContributorId As Nullable(Of Int32)
    ''' <summary>
    ''' Nullable foreign key to SchemeContributorId in p_SchemeContributor, the first of the three
    ''' ids that the child triple mirrors.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SchemeContributorId() As Nullable(Of Int32)
        Get
            Return Me._SchemeContributorId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._SchemeContributorId = value
        End Set
    End Property

    Private _LoanAnnexColHeadingId As Nullable(Of Int32)
    ''' <summary>
    ''' Nullable foreign key to LoanAnnexColHeadingId in p_LoanAnnexColHeading.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexColHeadingId", FkTableName:="p_LoanAnnexColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexColHeadingId() As Nullable(Of Int32)
        Get
            Return Me._LoanAnnexColHeadingId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LoanAnnexColHeadingId = value
        End Set
    End Property

    Private _LoanAnnexPeriodicColId As Nullable(Of Int32)
    ''' <summary>
    ''' Nullable foreign key to LoanAnnexPeriodicColId in p_LoanAnnexPeriodicCol.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexPeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexPeriodicColId", FkTableName:="p_LoanAnnexPeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexPeriodicColId() As Nullable(Of Int32)
        Get
            Return Me._LoanAnnexPeriodicColId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LoanAnnexPeriodicColId = value
        End Set
    End Property

    Private _ChildSchemeContributorId As Nullable(Of Int32)
    ''' <summary>
    ''' Its foreign key points at the same column and table as SchemeContributorId, so both ids draw
    ''' on one set of contributors and only the column name tells them apart.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildSchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildSchemeContributorId() As Nullable(Of Int32)
        Get
            Return Me._ChildSchemeContributorId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._ChildSchemeContributorId = value
        End Set
    End Property

    Private _ChildLoanAnnexColHeadingId As Nullable(Of Int32)
    ''' <summary>
    ''' Shares its foreign-key target, LoanAnnexColHeadingId in p_LoanAnnexColHeading, with
    ''' LoanAnnexColHeadingId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildLoanAnnexColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexColHeadingId", FkTableName:="p_LoanAnnexColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildLoanAnnexColHeadingId() As Nullable(Of Int32)
        Get
            Return Me._ChildLoanAnnexColHeadingId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._ChildLoanAnnexColHeadingId = value
        End Set
    End Property

    Private _ChildLoanAnnexPeriodicColId As Nullable(Of Int32)
    ''' <summary>
    ''' Shares its foreign-key target, LoanAnnexPeriodicColId in p_LoanAnnexPeriodicCol, with
    ''' LoanAnnexPeriodicColId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildLoanAnnexPeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexPeriodicColId", FkTableName:="p_LoanAnnexPeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildLoanAnnexPeriodicColId() As Nullable(Of Int32)
        Get
            Return Me._ChildLoanAnnexPeriodicColId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._ChildLoanAnnexPeriodicColId = value
        End Set
    End Property

    Private _ConstantValue As Nullable(Of Decimal)
    ''' <summary>
    ''' Maps to SQL Server money, which keeps four decimal places and a narrower range than Decimal,
    ''' so a value such as 1.23456 carries more scale than the column stores; the property does no
    ''' rounding.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ConstantValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ConstantValue() As Nullable(Of Decimal)
        Get
            Return Me._ConstantValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            Me._ConstantValue = value
        End Set
    End Property

    Private _OperatorId As Nullable(Of Int32)
    ''' <summary>
    ''' Nullable foreign key to OperatorId in p_Operator; the property holds only the id, with no
    ''' link to the operator row itself.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OperatorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OperatorId", FkTableName:="p_Operator", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OperatorId() As Nullable(Of Int32)
        Get
            Return Me._OperatorId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._OperatorId = value
        End Set
    End Property

    Private _SeqNo As Nullable(Of Int32)
    ''' <summary>
    ''' Declared not nullable and with no foreign key, yet typed Nullable here, so the object
    ''' accepts a missing sequence number.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SeqNo() As Nullable(Of Int32)
        Get
            Return Me._SeqNo
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._SeqNo = value
        End Set
    End Property

    Private _Remarks As String
    ''' <summary>
    ''' Declared as varchar with size 255 and nullable; the setter does not truncate or reject
    ''' longer text.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set(ByVal value As String)
            Me._Remarks = value
        End Set
    End Property

    Private _Status As Nullable(Of Int32)
    ''' <summary>
    ''' Declared not nullable with no foreign key, so the column metadata places no restriction on
    ''' which integers are stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Int32)
        Get
            Return Me._Status
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._Status = value
        End Set
    End Property

    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' Unlike the other id columns, this one is declared with IsForeignKey False, so the metadata
    ''' links it to no table.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' SQL Server datetime starts at the year 1753 and rounds to about three milliseconds, so
    ''' DateTime.MinValue or sub-millisecond precision does not fit this column as declared.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Nullable(Of Int32)
    ''' <summary>
    ''' Another int with IsForeignKey False and AllowDbNull True; the object does not fill it in on
    ''' change.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Same datetime range and rounding as CreatedOn, and nothing here keeps it at or after
    ''' CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
