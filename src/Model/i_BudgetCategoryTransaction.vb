' Holds one row of budget category transaction data as a plain in-memory object. It has five
' integer identifiers, twelve numbered estimated amounts, twelve numbered sanctioned amounts, an
' approval pair, a supplementary flag, and created and modified audit pairs. Data enters through
' the 36-argument constructor or the property setters and leaves through the getters. Every getter
' and setter reads or writes exactly one private field, with no validation, conversion or side
' effect. Each property also carries an AdDbColumnInfo attribute recording the matching column
' name, database type, and key, null and identity flags as metadata beside the value.
Namespace Model

    ''' <summary>
    ''' Every member is a Nullable value type, so a fresh instance represents an all-unset row, and
    ''' a caller can tell "not set" from zero or False only through HasValue. The class is not
    ''' sealed and every property is Overridable, so a subclass can attach behaviour to any getter
    ''' or setter without touching these fields.
    ''' </summary>
    Public Class i_BudgetCategoryTransaction
#Region "Class Member Declarations"
		''' <summary>
		''' The 36 backing fields, one per property. Nullable structures default to Nothing, so none
		''' needs an initializer here. They are grouped by type rather than by property order:
		''' ApprovedBy sits with CreatedBy and LastModifiedBy, and the three dates sit together,
		''' which differs from the constructor's parameter order. Adding a column means editing this
		''' list, the constructor's parameters and assignments, and a new property, all in step.
		''' </summary>
		Private _BudgetCategoryTransactionId,_BudgetCategoryId,_AccountHeadId,_FinancialYearId,_OrgElementId As Nullable(Of Int32), _EstimatedAmountM1,_EstimatedAmountM2,_EstimatedAmountM3,_EstimatedAmountM4,_EstimatedAmountM5,_EstimatedAmountM6,_EstimatedAmountM7,_EstimatedAmountM8,_EstimatedAmountM9,_EstimatedAmountM10,_EstimatedAmountM11,_EstimatedAmountM12,_SanctionedAmount1,_SanctionedAmount2,_SanctionedAmount3,_SanctionedAmount4,_SanctionedAmount5,_SanctionedAmount6,_SanctionedAmount7,_SanctionedAmount8,_SanctionedAmount9,_SanctionedAmount10,_SanctionedAmount11,_SanctionedAmount12 As Nullable(Of Decimal), _ApprovedBy,_CreatedBy,_LastModifiedBy As Nullable(Of Int32), _ApprovedOn,_CreatedOn,_LastModifiedOn As Nullable(Of DateTime), _IsSupplementary As Nullable(Of Boolean)
#End Region

#Region "Default Constructor"
		''' <summary>
		''' Leaves all 36 fields as Nothing, so HasValue is False on every property until a setter
		''' runs. Reading .Value on any of them before that throws InvalidOperationException. This
		''' is the form to use when filling properties one by one.
		''' </summary>
		Public Sub New()
		End Sub
#End Region

#Region "Parameterized Constructor"
		''' <summary>
		''' Takes one argument per field and stores each one unchanged. All arguments share a few
		''' Nullable types, so a call that swaps two of them still compiles. The tail order is
		''' approvedby, approvedon, issupplementary, createdby, createdon, lastmodifiedby,
		''' lastmodifiedon, which is not the field declaration order. Named arguments such as
		''' approvedon:= guard against such swaps. Nothing is accepted for any argument, including
		''' the identifier.
		''' </summary>
		Public Sub New(ByVal budgetcategorytransactionid As Nullable(Of Int32), ByVal budgetcategoryid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal financialyearid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal estimatedamountm1 As Nullable(Of Decimal), ByVal estimatedamountm2 As Nullable(Of Decimal), ByVal estimatedamountm3 As Nullable(Of Decimal), ByVal estimatedamountm4 As Nullable(Of Decimal), ByVal estimatedamountm5 As Nullable(Of Decimal), ByVal estimatedamountm6 As Nullable(Of Decimal), ByVal estimatedamountm7 As Nullable(Of Decimal), ByVal estimatedamountm8 As Nullable(Of Decimal), ByVal estimatedamountm9 As Nullable(Of Decimal), ByVal estimatedamountm10 As Nullable(Of Decimal), ByVal estimatedamountm11 As Nullable(Of Decimal), ByVal estimatedamountm12 As Nullable(Of Decimal), ByVal sanctionedamount1 As Nullable(Of Decimal), ByVal sanctionedamount2 As Nullable(Of Decimal), ByVal sanctionedamount3 As Nullable(Of Decimal), ByVal sanctionedamount4 As Nullable(Of Decimal), ByVal sanctionedamount5 As Nullable(Of Decimal), ByVal sanctionedamount6 As Nullable(Of Decimal), ByVal sanctionedamount7 As Nullable(Of Decimal), ByVal sanctionedamount8 As Nullable(Of Decimal), ByVal sanctionedamount9 As Nullable(Of Decimal), ByVal sanctionedamount10 As Nullable(Of Decimal), ByVal sanctionedamount11 As Nullable(Of Decimal), ByVal sanctionedamount12 As Nullable(Of Decimal), ByVal approvedby As Nullable(Of Int32), ByVal approvedon As Nullable(Of DateTime), ByVal issupplementary As Nullable(Of Boolean), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
			' Identifiers come first, in parameter order. Each assignment copies the Nullable
			' structure, so later changes to the caller's variable do not reach this object.
			_BudgetCategoryTransactionId = budgetcategorytransactionid
			_BudgetCategoryId = budgetcategoryid
			_AccountHeadId = accountheadid
			_FinancialYearId = financialyearid
			_OrgElementId = orgelementid
			' The twelve estimated amounts map one to one by number, estimatedamountm1 to
			' _EstimatedAmountM1 up to m12. A Nothing argument leaves that slot unset rather than
			' zero.
			_EstimatedAmountM1 = estimatedamountm1
			_EstimatedAmountM2 = estimatedamountm2
			_EstimatedAmountM3 = estimatedamountm3
			_EstimatedAmountM4 = estimatedamountm4
			_EstimatedAmountM5 = estimatedamountm5
			_EstimatedAmountM6 = estimatedamountm6
			_EstimatedAmountM7 = estimatedamountm7
			_EstimatedAmountM8 = estimatedamountm8
			_EstimatedAmountM9 = estimatedamountm9
			_EstimatedAmountM10 = estimatedamountm10
			_EstimatedAmountM11 = estimatedamountm11
			_EstimatedAmountM12 = estimatedamountm12
			' Sanctioned amounts use the same numbering without the M, 1 through 12. An off-by-one
			' in these lines compiles silently and shifts every later value by one slot, so keep
			' the suffixes aligned when editing.
			_SanctionedAmount1 = sanctionedamount1
			_SanctionedAmount2 = sanctionedamount2
			_SanctionedAmount3 = sanctionedamount3
			_SanctionedAmount4 = sanctionedamount4
			_SanctionedAmount5 = sanctionedamount5
			_SanctionedAmount6 = sanctionedamount6
			_SanctionedAmount7 = sanctionedamount7
			_SanctionedAmount8 = sanctionedamount8
			_SanctionedAmount9 = sanctionedamount9
			_SanctionedAmount10 = sanctionedamount10
			_SanctionedAmount11 = sanctionedamount11
			_SanctionedAmount12 = sanctionedamount12
			' ApprovedBy and ApprovedOn are stored independently, so nothing here keeps them both
			' set or both Nothing.
			_ApprovedBy = approvedby
			_ApprovedOn = approvedon
            ' IsSupplementary is assigned between the approval and audit values, matching its
            ' place in the parameter list rather than its place at the end of the field
            ' declaration.
            _IsSupplementary = issupplementary
            ' Audit values come only from the arguments. The constructor reads no clock and no
            ' current user, so a Nothing createdon stays Nothing.
            _CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
#End Region

#Region "Class Property Declarations"

        ''' <summary>
        ''' The attribute marks this column as primary key, identity, auto-increment and read-only,
        ''' yet the property keeps a public setter, so these flags are metadata only and the class
        ''' enforces none of them. Every attribute in this class passes ColumnOrdinal 0, so the
        ''' ordinal does not tell columns apart. ColumnName is the value that differs from property
        ''' to property and is the one to match when reading or writing by name.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BudgetCategoryTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BudgetCategoryTransactionId() As Nullable(Of Int32)
            Get
                ' Returns a copy of the stored Nullable. Check HasValue, or use GetValueOrDefault,
                ' before treating it as a number, since an object built with the default
                ' constructor holds Nothing here.
                Return _BudgetCategoryTransactionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                ' Accepts any value, including Nothing or an identifier already used by another
                ' instance; no uniqueness check happens in this class.
                _BudgetCategoryTransactionId = value
            End Set
        End Property

        ''' <summary>
        ''' BudgetCategoryId is the only property here whose attribute sets IsForeignKey, naming
        ''' column BudgetCategoryId of table i_BudgetCategory. The other integer identifiers carry
        ''' no foreign-key metadata.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BudgetCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BudgetCategoryId", FkTableName:="i_BudgetCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BudgetCategoryId() As Nullable(Of Int32)
            Get
                Return _BudgetCategoryId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                ' No lookup against i_BudgetCategory happens on assignment, so an id that matches
                ' no category is stored just the same.
                _BudgetCategoryId = value
            End Set
        End Property

        ''' <summary>
        ''' AccountHeadId, FinancialYearId and OrgElementId all declare AllowDbNull False while the
        ''' property type is Nullable. An unset value can therefore exist in memory, and making sure
        ''' these are set before the row leaves the object is left to the calling code.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountHeadId = value
            End Set
        End Property

        ''' <summary>
        ''' Comparisons on this value use VB's lifted operators. If FinancialYearId is Nothing, then
        ''' FinancialYearId = 5 yields Nothing, which an If treats as False, so unset rows silently
        ''' drop out of a filter instead of raising an error.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property FinancialYearId() As Nullable(Of Int32)
            Get
                Return _FinancialYearId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _FinancialYearId = value
            End Set
        End Property

        ''' <summary>
        ''' This is a plain int column like the two identifiers above: not a key, not nullable
        ''' according to the attribute, and not checked by the setter.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As Nullable(Of Int32)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _OrgElementId = value
            End Set
        End Property

        ''' <summary>
        ''' Every estimated and sanctioned amount maps to a nullable SQL money column (SqlMoney,
        ''' size 8, precision 19). A .NET Decimal holds more fractional digits and a wider range
        ''' than money, which keeps four decimal places. The setter neither rounds nor range-checks,
        ''' so 12.34567 stays 12.34567 in this property.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM1", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM1() As Nullable(Of Decimal)
            Get
                ' Totalling amounts needs care with Nothing. With M1 = 100 and M2 = Nothing,
                ' EstimatedAmountM1 + EstimatedAmountM2 evaluates to Nothing in VB, while
                ' GetValueOrDefault() on each gives 100. Whichever rule is chosen should apply to
                ' all twelve numbered slots alike.
                Return _EstimatedAmountM1
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' Nothing here means the slot is unset, which is distinct from an explicit 0D.
                ' Code that copies or clears amounts keeps the two apart only if it copies the
                ' Nullable as a whole.
                _EstimatedAmountM1 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM2", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM2() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM2
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM2 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM3", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM3() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM3
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM3 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM4", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM4() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM4
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM4 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM5", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM5() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM5
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM5 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM6", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM6() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM6
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM6 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM7", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM7() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM7
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM7 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM8", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM8() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM8
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM8 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM9", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM9() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM9
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM9 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM10", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM10() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM10
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM10 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM11", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM11() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM11
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM11 = value
            End Set
        End Property

        ''' <summary>
        ''' M12 closes the estimated series. No property exposes the estimates as a collection, so
        ''' code working across all twelve must name each property or look them up by the
        ''' EstimatedAmountM prefix.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="EstimatedAmountM12", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property EstimatedAmountM12() As Nullable(Of Decimal)
            Get
                Return _EstimatedAmountM12
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _EstimatedAmountM12 = value
            End Set
        End Property

        ''' <summary>
        ''' SanctionedAmount1 to 12 carry the same attribute values as the estimated series and
        ''' differ only in ColumnName. Nothing in this class relates a sanctioned amount to its
        ''' estimated counterpart, for example by capping one at the other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount1", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount1() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount1
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount1 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount2", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount2() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount2
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount2 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount3", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount3() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount3
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount3 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount4", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount4() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount4
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount4 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount5", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount5() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount5
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount5 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount6", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount6() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount6
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount6 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount7", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount7() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount7
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount7 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount8", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount8() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount8
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount8 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount9", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount9() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount9
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount9 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount10", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount10() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount10
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount10 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount11", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount11() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount11
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount11 = value
            End Set
        End Property

        ''' <summary>
        ''' This ends the sanctioned series. The numbering runs 1 to 12 with no zero slot, so a loop
        ''' that builds these names from an index starts at 1 and ends at 12.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="SanctionedAmount12", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SanctionedAmount12() As Nullable(Of Decimal)
            Get
                Return _SanctionedAmount12
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _SanctionedAmount12 = value
            End Set
        End Property

        ''' <summary>
        ''' ApprovedBy is a plain nullable int with no foreign-key metadata. The attribute allows
        ''' null, so an unapproved row can keep Nothing here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ApprovedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ApprovedBy() As Nullable(Of Int32)
            Get
                ' Returns Nothing until an approver id is set. Whether ApprovedOn is set as well
                ' is not checked here and must be tested separately.
                Return _ApprovedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _ApprovedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The date columns map to SQL datetime (precision 23, scale 3). That type's range begins
        ''' well after DateTime.MinValue and stores time in steps of about 3 ms. MinValue therefore
        ''' cannot be written to it, and milliseconds may shift on a round trip. Nothing, which the
        ''' column's null flag allows, is the way to represent an unset date.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ApprovedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ApprovedOn() As Nullable(Of DateTime)
            Get
                Return _ApprovedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ApprovedOn = value
            End Set
        End Property

        ''' <summary>
        ''' IsSupplementary maps to a bit column that the attribute marks as not nullable, yet the
        ''' property is a three-state Nullable(Of Boolean). In a VB If, Nothing takes the False
        ''' branch, so an unset flag and an explicit False behave alike there. Only HasValue tells
        ''' them apart.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsSupplementary", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property IsSupplementary() As Nullable(Of Boolean)
            Get
                Return _IsSupplementary
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                ' Assigning Nothing returns the flag to the unset state rather than to False.
                _IsSupplementary = value
            End Set
        End Property


        ''' <summary>
        ''' CreatedBy pairs with CreatedOn, and LastModifiedBy with LastModifiedOn, but each is an
        ''' independent field; no setter in this class fills one from the other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn is the only column here whose attribute sets HasDefaultValue, with
        ''' DefaultValue 0. The attribute is metadata only: neither constructor applies that
        ''' default, so the property stays Nothing until set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Setting any property, here or above, leaves LastModifiedBy and LastModifiedOn unchanged,
        ''' so code that tracks edits must assign both itself.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same datetime mapping as ApprovedOn and CreatedOn. The attribute allows null,
        ''' so a row never given a modification time can keep Nothing here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' This is a plain assignment with no comparison against CreatedOn, so a
                ' modification time earlier than the creation time is stored without complaint.
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
