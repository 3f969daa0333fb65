' Holds one row of an annex item formula table as a plain in-memory record, with no logic beyond
' storing and returning values. Each column is a private Nullable field behind an Overridable
' property, and each property carries an AdDbColumnInfoAttribute giving the matching column's
' name, DbType, nullability, key flags and foreign-key target. A row links an annex, column
' heading, scheme contributor and coefficient item to a second "child" set that points at the same
' four tables, plus a constant, an operator reference, a sequence number, remarks, a status and
' audit columns. An instance can be filled all at once through the full constructor or field by
' field through the setters, and no call order or validation is enforced.
Imports System
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived type can intercept reads and writes; otherwise
''' fields change only through the constructor or these setters.
''' </summary>
Public Class p_AnnexItemFormula

#Region "Constructors"

''' <summary>
''' Leaves every field at Nothing, so each Nullable property reports HasValue = False and Remarks is
''' Nothing until a setter runs. Callers that fill the object property by property, for example from
''' a data reader, start here.
''' </summary>
Public Sub New()
End Sub


''' <summary>
''' Copies the 18 arguments into the backing fields in declaration order. Most parameters share the
''' type Nullable(Of Int32), so swapping two of them, say colheadingid and schemecontributorid,
''' still compiles and silently stores each id in the other's field. For a row not yet stored,
''' passing Nothing as annexitemformulaid fits the identity and read-only flags on that column's
''' attribute.
''' </summary>
Public Sub New(  ByVal annexitemformulaid As System.Nullable(Of Int32), ByVal annexid As System.Nullable(Of Int32), ByVal colheadingid As System.Nullable(Of Int32), ByVal schemecontributorid As System.Nullable(Of Int32), ByVal coefficientitemid As System.Nullable(Of Int32), ByVal childannexid As System.Nullable(Of Int32), ByVal childcolheadingid As System.Nullable(Of Int32), ByVal childschemecontributorid As System.Nullable(Of Int32), ByVal childcoefficientitemid As System.Nullable(Of Int32), ByVal constantvalue As System.Nullable(Of Decimal), ByVal operatorid As System.Nullable(Of Int32), ByVal seqno As System.Nullable(Of Int32), ByVal remarks As [String], ByVal status As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

   Me._AnnexItemFormulaId = annexitemformulaid

   Me._AnnexId = annexid

   Me._ColHeadingId = colheadingid

   Me._SchemeContributorId = schemecontributorid

   Me._CoefficientItemId = coefficientitemid

   ' The four child ids are stored exactly like their non-child counterparts; nothing here checks
   ' that a child reference differs from the parent one or that both point at existing rows.
   Me._ChildAnnexId = childannexid

   Me._ChildColHeadingId = childcolheadingid

   Me._ChildSchemeContributorId = childschemecontributorid

   Me._ChildCoefficientItemId = childcoefficientitemid

   ' The decimal is stored as given with no rounding; rounding to a money column's four decimal
   ' places can only occur outside this class.
   Me._ConstantValue = constantvalue

   Me._OperatorId = operatorid

   Me._SeqNo = seqno

   Me._Remarks = remarks

   Me._Status = status

   Me._CreatedBy = createdby

   Me._CreatedOn = createdon

   Me._LastModifiedBy = lastmodifiedby

   Me._LastModifiedOn = lastmodifiedon

End Sub

#End Region
#Region "Public Properties"

''' <summary>
''' Backing field for the primary key; Nothing until a value is assigned.
''' </summary>
Private _AnnexItemFormulaId As System.Nullable(Of Int32)
''' <summary>
''' Flags the column as primary key, identity, auto-increment and read-only, so the database is
''' expected to produce the value. These flags are only metadata: the setter below still assigns
''' freely.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexItemFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AnnexItemFormulaId() As System.Nullable(Of Int32)
    Get
        Return Me._AnnexItemFormulaId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        ' Visual Basic names are case-insensitive, so Value here is the setter's value parameter.
        ' The same holds in every setter in this class.
        Me._AnnexItemFormulaId = Value
    End Set
End Property

Private _AnnexId As System.Nullable(Of Int32)
''' <summary>
''' Points at p_Annex.AnnexId and is marked AllowDbNull:=False, yet the property type is Nullable,
''' so Nothing can be held in memory. The class itself never rejects it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AnnexId() As System.Nullable(Of Int32)
    Get
        Return Me._AnnexId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._AnnexId = Value
    End Set
End Property

Private _ColHeadingId As System.Nullable(Of Int32)
''' <summary>
''' Optional link to p_ColHeading.ColHeadingId; AllowDbNull:=True, so Nothing is a legal stored
''' value here.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ColHeadingId() As System.Nullable(Of Int32)
    Get
        Return Me._ColHeadingId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._ColHeadingId = Value
    End Set
End Property

Private _SchemeContributorId As System.Nullable(Of Int32)
''' <summary>
''' Optional link to p_SchemeContributor.SchemeContributorId; nullable in both the field and the
''' column metadata.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property SchemeContributorId() As System.Nullable(Of Int32)
    Get
        Return Me._SchemeContributorId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._SchemeContributorId = Value
    End Set
End Property

Private _CoefficientItemId As System.Nullable(Of Int32)
''' <summary>
''' Optional link to p_CoefficientItem.CoefficientItemId. Like ColHeadingId and SchemeContributorId
''' it may be Nothing, so a row can leave any of these three references unset.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CoefficientItemId() As System.Nullable(Of Int32)
    Get
        Return Me._CoefficientItemId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._CoefficientItemId = Value
    End Set
End Property

Private _ChildAnnexId As System.Nullable(Of Int32)
''' <summary>
''' References the same table and column as AnnexId (p_Annex.AnnexId), so one row names two annex
''' records. It is the only child column marked AllowDbNull:=False, matching AnnexId, while the
''' other three child columns allow null.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ChildAnnexId() As System.Nullable(Of Int32)
    Get
        Return Me._ChildAnnexId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._ChildAnnexId = Value
    End Set
End Property

Private _ChildColHeadingId As System.Nullable(Of Int32)
''' <summary>
''' Mirrors ColHeadingId: same foreign-key target p_ColHeading.ColHeadingId, and nullable.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColHeadingId", FkTableName:="p_ColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ChildColHeadingId() As System.Nullable(Of Int32)
    Get
        Return Me._ChildColHeadingId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._ChildColHeadingId = Value
    End Set
End Property

Private _ChildSchemeContributorId As System.Nullable(Of Int32)
''' <summary>
''' Mirrors SchemeContributorId: foreign key to p_SchemeContributor.SchemeContributorId, nullable.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildSchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ChildSchemeContributorId() As System.Nullable(Of Int32)
    Get
        Return Me._ChildSchemeContributorId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._ChildSchemeContributorId = Value
    End Set
End Property

Private _ChildCoefficientItemId As System.Nullable(Of Int32)
''' <summary>
''' Mirrors CoefficientItemId: foreign key to p_CoefficientItem.CoefficientItemId, nullable.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChildCoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CoefficientItemId", FkTableName:="p_CoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ChildCoefficientItemId() As System.Nullable(Of Int32)
    Get
        Return Me._ChildCoefficientItemId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._ChildCoefficientItemId = Value
    End Set
End Property

Private _ConstantValue As System.Nullable(Of Decimal)
''' <summary>
''' Mapped to a SQL Server money column (ProviderSpecificDataType SqlMoney), which keeps four
''' decimal places. A value such as 1.23456 held here would therefore not read back unchanged after
''' a round trip through that column. Nullable both in memory and in the column metadata.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ConstantValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property ConstantValue() As System.Nullable(Of Decimal)
    Get
        Return Me._ConstantValue
    End Get
    Set(ByVal value As System.Nullable(Of Decimal))
        Me._ConstantValue = Value
    End Set
End Property

Private _OperatorId As System.Nullable(Of Int32)
''' <summary>
''' Optional foreign key to p_Operator.OperatorId; nullable, so a row may carry no operator
''' reference.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OperatorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OperatorId", FkTableName:="p_Operator", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property OperatorId() As System.Nullable(Of Int32)
    Get
        Return Me._OperatorId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._OperatorId = Value
    End Set
End Property

Private _SeqNo As System.Nullable(Of Int32)
''' <summary>
''' Marked AllowDbNull:=False with no foreign key. This class neither assigns nor checks the number,
''' so ordering or uniqueness among rows must come from whoever sets it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property SeqNo() As System.Nullable(Of Int32)
    Get
        Return Me._SeqNo
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._SeqNo = Value
    End Set
End Property

''' <summary>
''' String is a reference type, so no Nullable wrapper is needed; Nothing already means absent.
''' </summary>
Private _Remarks As [String]
''' <summary>
''' Metadata gives a varchar column of size 255. The setter performs no length check, so a longer
''' string is accepted here without complaint.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Remarks() As [String]
    Get
        Return Me._Remarks
    End Get
    Set(ByVal value As [String])
        Me._Remarks = Value
    End Set
End Property

Private _Status As System.Nullable(Of Int32)
''' <summary>
''' Non-null integer column with no foreign key. The set of allowed values is not defined anywhere
''' in this class, and the setter accepts any Int32 or Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property Status() As System.Nullable(Of Int32)
    Get
        Return Me._Status
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._Status = Value
    End Set
End Property

Private _CreatedBy As System.Nullable(Of Int32)
''' <summary>
''' Audit column holding an integer with no foreign key. It is not filled automatically: it stays
''' Nothing unless the constructor or the setter supplies it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
    Get
        Return Me._CreatedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._CreatedBy = Value
    End Set
End Property

Private _CreatedOn As System.Nullable(Of DateTime)
''' <summary>
''' Mapped to a SQL datetime column (precision 23, scale 3). That column type keeps far coarser time
''' than DateTime ticks, so a stored value can differ slightly from what was assigned here.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
    Get
        Return Me._CreatedOn
    End Get
    Set(ByVal value As System.Nullable(Of DateTime))
        Me._CreatedOn = Value
    End Set
End Property

Private _LastModifiedBy As System.Nullable(Of Int32)
''' <summary>
''' Audit counterpart of CreatedBy, set only by the constructor or this setter; the class does not
''' update it when other properties change.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
    Get
        Return Me._LastModifiedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
        Me._LastModifiedBy = Value
    End Set
End Property

Private _LastModifiedOn As System.Nullable(Of DateTime)
''' <summary>
''' Same datetime mapping as CreatedOn. Nothing in the class refreshes it on modification, so
''' callers must assign it themselves when a row changes.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
    Get
        Return Me._LastModifiedOn
    End Get
    Set(ByVal value As System.Nullable(Of DateTime))
        Me._LastModifiedOn = Value
    End Set
End Property

#End Region

End Class
End Namespace
