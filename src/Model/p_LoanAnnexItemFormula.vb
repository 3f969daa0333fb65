' Holds one row of loan annex item formula data as a plain object: twenty private fields, each
' exposed through an overridable property whose AdDbColumnInfo attribute describes the matching
' database column, with its name, type, nullability, key flags and foreign-key target. Values come
' in through the full constructor, which copies its twenty arguments straight into the fields, or
' through the parameterless constructor followed by the property setters, and they are read back
' through the getters. No member validates, converts, defaults or cross-checks a value, so any
' rule the attributes describe, such as non-null columns, is not enforced by the object itself.
Namespace Model


''' <summary>
''' Every property is Overridable and every value-type field is wrapped in Nullable, so a derived
''' class can intercept any column. Any field can also hold Nothing, even where its attribute says
''' AllowDbNull:=False (LoanAnnexId, ChildLoanAnnexId, SeqNo, Status), so whoever fills the object
''' has to set those four.
''' </summary>
Public Class p_LoanAnnexItemFormula

    #Region " Constructors "
    ''' <summary>
    ''' Leaves all twenty fields at Nothing, so a new instance has no key and no references until
    ''' its setters are called.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' The arguments are positional with no optional defaults, so a caller must pass all twenty,
    ''' and Nothing is accepted for each. Eighteen of them share Nullable(Of Integer) or Nullable(Of
    ''' DateTime), so swapping two of them, for example loanannexid and childloanannexid, still
    ''' compiles and silently stores the values in the wrong fields.
    ''' </summary>
    Sub New( _
        ByVal loanannexitemformulaid As System.Nullable(Of Integer), _
        ByVal loanannexid As System.Nullable(Of Integer), _
        ByVal loanannexcolheadingid As System.Nullable(Of Integer), _
        ByVal schemecontributorid As System.Nullable(Of Integer), _
        ByVal loanannexcoefficientitemid As System.Nullable(Of Integer), _
        ByVal loanannexperiodiccolid As System.Nullable(Of Integer), _
        ByVal childloanannexid As System.Nullable(Of Integer), _
        ByVal childloanannexcolheadingid As System.Nullable(Of Integer), _
        ByVal childschemecontributorid As System.Nullable(Of Integer), _
        ByVal childloanannexcoefficientitemid As System.Nullable(Of Integer), _
        ByVal childloanannexperiodiccolid As System.Nullable(Of Integer), _
        ByVal constantvalue As System.Nullable(Of Decimal), _
        ByVal operatorid As System.Nullable(Of Integer), _
        ByVal seqno As System.Nullable(Of Integer), _
        ByVal remarks As String, _
        ByVal status As System.Nullable(Of Integer), _
        ByVal createdby As System.Nullable(Of Integer), _
        ByVal createdon As System.Nullable(Of DateTime), _
        ByVal lastmodifiedby As System.Nullable(Of Integer), _
        ByVal lastmodifiedon As System.Nullable(Of DateTime) _
    )
        ' Stored as given; passing Nothing leaves the key empty, which fits the attribute marking
        ' this column as an identity that the database fills.
        Me._LoanAnnexItemFormulaId = loanannexitemformulaid
        ' No check ties this value to childloanannexid; the two may be equal, different or Nothing
        ' independently.
        Me._LoanAnnexId = loanannexid
        Me._LoanAnnexColHeadingId = loanannexcolheadingid
        Me._SchemeContributorId = schemecontributorid
        Me._LoanAnnexCoefficientItemId = loanannexcoefficientitemid
        Me._LoanAnnexPeriodicColId = loanannexperiodiccolid
        ' The five child arguments fill their own fields only; setting the non-child references
        ' above does not copy anything into these, and the reverse is also true.
        Me._ChildLoanAnnexId = childloanannexid
        Me._ChildLoanAnnexColHeadingId = childloanannexcolheadingid
        Me._ChildSchemeContributorId = childschemecontributorid
        Me._ChildLoanAnnexCoefficientItemId = childloanannexcoefficientitemid
        Me._ChildLoanAnnexPeriodicColId = childloanannexperiodiccolid
        ' Nullable(Of Decimal) keeps Nothing and zero apart: passing 0D stores a value with
        ' HasValue True, while passing Nothing stores none.
        Me._ConstantValue = constantvalue
        Me._OperatorId = operatorid
        Me._SeqNo = seqno
        ' Remarks is the only plain String field, so Nothing and an empty string stay distinct and
        ' are kept exactly as passed.
        Me._Remarks = remarks
        ' No range check: any integer, or Nothing, is stored, even though the attribute marks the
        ' column as non-nullable.
        Me._Status = status
        ' The four audit values come only from the caller; nothing here stamps a current user or
        ' time, so omitting them leaves the fields at Nothing.
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    #End Region

    #Region " Public Properties "

    ''' <summary>
    ''' The attribute flags this column as identity, auto-increment, primary key and read-only, yet
    ''' the property keeps a public setter that stores any value; the read-only flag is metadata
    ''' only, not something the setter enforces.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexItemFormulaId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexItemFormulaId() As System.Nullable(Of Integer)
        Get
            ' Returns the field as stored; HasValue stays False until a constructor argument or
            ' the setter supplies a number.
            Return Me._LoanAnnexItemFormulaId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LoanAnnexItemFormulaId = Value
        End Set
    End Property

    ''' <summary>
    ''' Marked AllowDbNull:=False and as a foreign key to p_LoanAnnex.LoanAnnexId; the Nullable type
    ''' still lets Nothing through.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexId", FkTableName:="p_LoanAnnex", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexId() As System.Nullable(Of Integer)
        Get
            Return Me._LoanAnnexId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LoanAnnexId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable foreign key to p_LoanAnnexColHeading. This property and the next three each point
    ''' to a different table, and since no member checks which of them are set, any mix of the four
    ''' may be Nothing at once.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexColHeadingId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexColHeadingId", FkTableName:="p_LoanAnnexColHeading", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexColHeadingId() As System.Nullable(Of Integer)
        Get
            Return Me._LoanAnnexColHeadingId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LoanAnnexColHeadingId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable foreign key to p_SchemeContributor.SchemeContributorId; stored without any lookup
    ''' against that table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SchemeContributorId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SchemeContributorId() As System.Nullable(Of Integer)
        Get
            Return Me._SchemeContributorId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._SchemeContributorId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable foreign key to p_LoanAnnexCoefficientItem; the setter accepts any integer,
    ''' including ids that do not exist there.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexCoefficientItemId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexCoefficientItemId", FkTableName:="p_LoanAnnexCoefficientItem", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexCoefficientItemId() As System.Nullable(Of Integer)
        Get
            Return Me._LoanAnnexCoefficientItemId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LoanAnnexCoefficientItemId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable foreign key to p_LoanAnnexPeriodicCol; last of the non-child reference properties.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexPeriodicColId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexPeriodicColId", FkTableName:="p_LoanAnnexPeriodicCol", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexPeriodicColId() As System.Nullable(Of Integer)
        Get
            Return Me._LoanAnnexPeriodicColId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LoanAnnexPeriodicColId = Value
        End Set
    End Property

    ''' <summary>
    ''' Points to the same table and column as LoanAnnexId (p_LoanAnnex.LoanAnnexId), so one formula
    ''' item can reference two rows of that table. Unlike the other Child properties, its attribute
    ''' marks it as non-nullable.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildLoanAnnexId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexId", FkTableName:="p_LoanAnnex", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildLoanAnnexId() As System.Nullable(Of Integer)
        Get
            Return Me._ChildLoanAnnexId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ChildLoanAnnexId = Value
        End Set
    End Property

    ''' <summary>
    ''' Shares its target with LoanAnnexColHeadingId. Each Child property from here through
    ''' ChildLoanAnnexPeriodicColId repeats the FkTableName and FkColumnName of its non-child
    ''' counterpart while keeping a separate value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildLoanAnnexColHeadingId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexColHeadingId", FkTableName:="p_LoanAnnexColHeading", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildLoanAnnexColHeadingId() As System.Nullable(Of Integer)
        Get
            Return Me._ChildLoanAnnexColHeadingId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ChildLoanAnnexColHeadingId = Value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors SchemeContributorId, with the same p_SchemeContributor target and the same nullable
    ''' flag.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildSchemeContributorId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildSchemeContributorId() As System.Nullable(Of Integer)
        Get
            Return Me._ChildSchemeContributorId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ChildSchemeContributorId = Value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors LoanAnnexCoefficientItemId and references the same p_LoanAnnexCoefficientItem
    ''' column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildLoanAnnexCoefficientItemId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexCoefficientItemId", FkTableName:="p_LoanAnnexCoefficientItem", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildLoanAnnexCoefficientItemId() As System.Nullable(Of Integer)
        Get
            Return Me._ChildLoanAnnexCoefficientItemId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ChildLoanAnnexCoefficientItemId = Value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors LoanAnnexPeriodicColId; like every other Child reference except ChildLoanAnnexId, it
    ''' may be Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildLoanAnnexPeriodicColId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexPeriodicColId", FkTableName:="p_LoanAnnexPeriodicCol", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ChildLoanAnnexPeriodicColId() As System.Nullable(Of Integer)
        Get
            Return Me._ChildLoanAnnexPeriodicColId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ChildLoanAnnexPeriodicColId = Value
        End Set
    End Property

    ''' <summary>
    ''' The CLR type is Decimal but the column is SQL money (SqlMoney provider type, eight-byte
    ''' size). Money keeps four decimal places, so a value such as 1.23456 held here will not read
    ''' back unchanged after a round trip through the database.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ConstantValue", _
        ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Decimal), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=19, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property ConstantValue() As System.Nullable(Of Decimal)
        Get
            Return Me._ConstantValue
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._ConstantValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to p_Operator, held as a bare id; nothing in this class interprets it or
    ''' combines it with ConstantValue.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OperatorId", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OperatorId", FkTableName:="p_Operator", _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OperatorId() As System.Nullable(Of Integer)
        Get
            Return Me._OperatorId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._OperatorId = Value
        End Set
    End Property

    ''' <summary>
    ''' Non-nullable with no default value in the attribute; nothing here assigns, increments or
    ''' renumbers it, so its value is entirely what the caller sets.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SeqNo() As System.Nullable(Of Integer)
        Get
            Return Me._SeqNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._SeqNo = Value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 255 on a varchar column, but the setter neither trims nor checks length, so a
    ''' 300-character string is held here in full.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", _
        ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(String), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set(ByVal Value As String)
            Me._Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Non-nullable int with no default; the set of valid numbers is not defined anywhere in this
    ''' class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As System.Nullable(Of Integer)
        Get
            Return Me._Status
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._Status = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are plain ints with IsForeignKey:=False, so the attribute links
    ''' them to no table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Precision 23 and scale 3 describe SQL datetime, which stores time in steps of about 3.33
    ''' milliseconds, so a DateTime with finer ticks will not compare equal after being saved and
    ''' reloaded.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", _
        ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(DateTime), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Set independently of LastModifiedOn; nothing keeps the pair consistent with each other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", _
        ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(Integer), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime metadata and rounding behaviour as CreatedOn; nothing orders it after
    ''' CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", _
        ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
        AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(DateTime), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
        IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Setters overwrite the field without raising any change notification or marking the
            ' object dirty, so nothing else in the object reacts when a value changes.
            Me._LastModifiedOn = Value
        End Set
    End Property

    #End Region

    #Region " Private Variables "

    ''' <summary>
    ''' Backing fields for the properties above. As Nullable structures they start as Nothing with
    ''' HasValue False, and within this class only the constructors and setters write them.
    ''' </summary>
    Private _LoanAnnexItemFormulaId As System.Nullable(Of Integer)
    Private _LoanAnnexId As System.Nullable(Of Integer)
    Private _LoanAnnexColHeadingId As System.Nullable(Of Integer)
    Private _SchemeContributorId As System.Nullable(Of Integer)
    Private _LoanAnnexCoefficientItemId As System.Nullable(Of Integer)
    Private _LoanAnnexPeriodicColId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Kept separate from _LoanAnnexId even though both hold ids from the same p_LoanAnnex column.
    ''' </summary>
    Private _ChildLoanAnnexId As System.Nullable(Of Integer)
    Private _ChildLoanAnnexColHeadingId As System.Nullable(Of Integer)
    Private _ChildSchemeContributorId As System.Nullable(Of Integer)
    Private _ChildLoanAnnexCoefficientItemId As System.Nullable(Of Integer)
    Private _ChildLoanAnnexPeriodicColId As System.Nullable(Of Integer)
    ''' <summary>
    ''' The only Decimal field; its default Nothing differs from a stored zero.
    ''' </summary>
    Private _ConstantValue As System.Nullable(Of Decimal)
    Private _OperatorId As System.Nullable(Of Integer)
    Private _SeqNo As System.Nullable(Of Integer)
    ''' <summary>
    ''' The only reference-typed field, defaulting to Nothing rather than an empty string.
    ''' </summary>
    Private _Remarks As String
    Private _Status As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' Last of the twenty fields, matching the last constructor argument and the last property, in
    ''' that order.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    #End Region

End Class

End Namespace
