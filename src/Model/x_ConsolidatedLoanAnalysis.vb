' Holds one row of consolidated loan analysis figures as a plain object that only stores values.
' Each private field backs one Public Overridable property. Each property carries an
' AdDbColumnInfoAttribute that declares the column name, database type, size, precision and
' nullability it corresponds to. An object is filled either through the full constructor, which
' copies fifteen positional arguments into the fields, or through the empty constructor followed
' by property setters; both routes end in the same fields. No member validates, computes or
' relates values, so every figure, including the provision amounts, is exactly what the caller
' supplied.
Namespace Model
Public Class x_ConsolidatedLoanAnalysis

#Region "Private Member Variables"
''' <summary>
''' Every numeric and date field is Nullable, so a missing database value can be held as Nothing
''' instead of a default such as 0; the String field does the same with a Nothing reference. All
''' fields start as Nothing until a constructor argument or setter assigns them.
''' </summary>
Private _NPAMasterId As Nullable(Of Integer)
Private _ClassificationOfAssets As String
Private _NoOfAccounts As Nullable(Of Integer)
Private _AmountOutstanding As Nullable(Of Decimal)
''' <summary>
''' PerOfCol3ToTotal and ProvReqToMadePer use Decimal like the money fields, but their attributes
''' map them to numeric columns with scale 4 rather than to money columns.
''' </summary>
Private _PerOfCol3ToTotal As Nullable(Of Decimal)
Private _ProvReqToMadePer As Nullable(Of Decimal)
Private _ProvReqToMadeAmt As Nullable(Of Decimal)
Private _ExistProvAtTheBegOfYear As Nullable(Of Decimal)
Private _ProvMadeDuringTheYear As Nullable(Of Decimal)
Private _TotalProvAtTheEndOfYear As Nullable(Of Decimal)
Private _OrgElementId As Nullable(Of Integer)
Private _CreatedBy As Nullable(Of Integer)
Private _CreatedOn As Nullable(Of Date)
Private _ModifiedBy As Nullable(Of Integer)
Private _ModifiedOn As Nullable(Of Date)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves all fifteen fields as Nothing, so a new object reads as an all-null row until its
    ''' properties are set. Readers must check HasValue before using .Value, because .Value on an
    ''' empty Nullable throws InvalidOperationException.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are matched only by position. Seven parameters are Nullable(Of Decimal) and five
    ''' are Nullable(Of Integer), so swapping two of the same type compiles without error and stores
    ''' amounts in the wrong fields. VB allows named arguments at the call site, which make the
    ''' mapping explicit. Passing Nothing for an argument leaves that field empty.
    ''' </summary>
    Public Sub New(ByVal npamasterid As Nullable(Of Integer), ByVal classificationofassets As String, ByVal noofaccounts As Nullable(Of Integer), ByVal amountoutstanding As Nullable(Of Decimal), ByVal perofcol3tototal As Nullable(Of Decimal), ByVal provreqtomadeper As Nullable(Of Decimal), ByVal provreqtomadeamt As Nullable(Of Decimal), ByVal existprovatthebegofyear As Nullable(Of Decimal), ByVal provmadeduringtheyear As Nullable(Of Decimal), ByVal totalprovattheendofyear As Nullable(Of Decimal), ByVal orgelementid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal modifiedby As Nullable(Of Integer), ByVal modifiedon As Nullable(Of Date))
        ' Assignments go straight to the backing fields rather than through the Overridable
        ' properties, so a setter overridden in a derived class does not run during construction.
        _NPAMasterId = npamasterid
        _ClassificationOfAssets = classificationofassets
        _NoOfAccounts = noofaccounts
        _AmountOutstanding = amountoutstanding
        _PerOfCol3ToTotal = perofcol3tototal
        _ProvReqToMadePer = provreqtomadeper
        _ProvReqToMadeAmt = provreqtomadeamt
        _ExistProvAtTheBegOfYear = existprovatthebegofyear
        _ProvMadeDuringTheYear = provmadeduringtheyear
        ' Stored as passed. Nothing here derives it from ExistProvAtTheBegOfYear and
        ' ProvMadeDuringTheYear, so with 100 and 25 in those fields any total the caller chooses
        ' is kept, whether 125 or not.
        _TotalProvAtTheEndOfYear = totalprovattheendofyear
        _OrgElementId = orgelementid
        ' The audit values come only from arguments; the class never stamps CreatedBy, CreatedOn,
        ' ModifiedBy or ModifiedOn itself.
        _CreatedBy = createdby
        _CreatedOn = createdon
        _ModifiedBy = modifiedby
        _ModifiedOn = modifiedon
    End Sub
#End Region

#Region "Public Properties"
   ''' <summary>
   ''' Declares a nullable int column of size 4 with ColumnOrdinal 0. Every property in the class
   ''' has ColumnOrdinal 0, IsKey False and IsPrimaryKey False, so neither column position nor a key
   ''' can be read from these attributes.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPAMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property NPAMasterId() As Nullable(Of Integer)
	   Get
		   Return _NPAMasterId
	   End Get
	   Set(ByVal Value As Nullable(Of Integer))
		   ' Each getter and setter in the class only reads or writes its backing field, with no
		   ' conversion, validation or change notification; assigning Nothing clears the value.
		   _NPAMasterId = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Maps to a varchar column of size 100. The setter does not trim or check length, so a longer
   ''' string is held in memory and only meets the column limit when it reaches the database.
   ''' Varchar is non-Unicode, so characters outside the column's code page may not be stored as
   ''' entered.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ClassificationOfAssets", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property ClassificationOfAssets() As String
	   Get
		   Return _ClassificationOfAssets
	   End Get
	   Set(ByVal Value As String)
		   _ClassificationOfAssets = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Maps to a 32-bit int column, matching Nullable(Of Integer), so counts are limited to
   ''' Integer.MaxValue (2,147,483,647). Nothing rejects zero or negative counts.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NoOfAccounts", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property NoOfAccounts() As Nullable(Of Integer)
	   Get
		   Return _NoOfAccounts
	   End Get
	   Set(ByVal Value As Nullable(Of Integer))
		   _NoOfAccounts = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Money columns are declared with size 8 and precision 19. SQL Server money keeps four decimal
   ''' places, so a Decimal such as 1234.56789 has more fractional digits than the column holds.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AmountOutstanding", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property AmountOutstanding() As Nullable(Of Decimal)
	   Get
		   Return _AmountOutstanding
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _AmountOutstanding = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Numeric with precision 18 and scale 4 allows up to 14 digits before the decimal point and 4
   ''' after. For example, 12.3456 fits exactly, while 12.34567 exceeds the declared scale.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PerOfCol3ToTotal", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=4, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
Public Overridable Property PerOfCol3ToTotal() As Nullable(Of Decimal)
	   Get
		   Return _PerOfCol3ToTotal
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _PerOfCol3ToTotal = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Has the same numeric(18,4) declaration as PerOfCol3ToTotal, so the two columns share limits.
   ''' The class places no range on the value, so negative numbers or numbers above 100 are stored
   ''' as given.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ProvReqToMadePer", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=4, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
Public Overridable Property ProvReqToMadePer() As Nullable(Of Decimal)
	   Get
		   Return _ProvReqToMadePer
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _ProvReqToMadePer = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Held independently of ProvReqToMadePer and AmountOutstanding. With 1000 outstanding and 10
   ''' stored in ProvReqToMadePer, 100 does not appear here unless the caller sets it.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ProvReqToMadeAmt", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property ProvReqToMadeAmt() As Nullable(Of Decimal)
	   Get
		   Return _ProvReqToMadeAmt
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _ProvReqToMadeAmt = Value
	   End Set
   End Property
	
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExistProvAtTheBegOfYear", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property ExistProvAtTheBegOfYear() As Nullable(Of Decimal)
	   Get
		   Return _ExistProvAtTheBegOfYear
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _ExistProvAtTheBegOfYear = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Like the other money properties, the setter accepts any Decimal, including negatives. Any
   ''' limit of the money type is only met at the database.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ProvMadeDuringTheYear", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property ProvMadeDuringTheYear() As Nullable(Of Decimal)
	   Get
		   Return _ProvMadeDuringTheYear
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _ProvMadeDuringTheYear = Value
	   End Set
   End Property
	
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TotalProvAtTheEndOfYear", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property TotalProvAtTheEndOfYear() As Nullable(Of Decimal)
	   Get
		   Return _TotalProvAtTheEndOfYear
	   End Get
	   Set(ByVal Value As Nullable(Of Decimal))
		   _TotalProvAtTheEndOfYear = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' The attribute has IsForeignKey False and FkTableName Nothing, so no link to another table is
   ''' declared for this column here.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property OrgElementId() As Nullable(Of Integer)
	   Get
		   Return _OrgElementId
	   End Get
	   Set(ByVal Value As Nullable(Of Integer))
		   _OrgElementId = Value
	   End Set
   End Property
	
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Nullable(Of Integer)
	   Get
		   Return _CreatedBy
	   End Get
	   Set(ByVal Value As Nullable(Of Integer))
		   _CreatedBy = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Declared as a SQL datetime column with precision 23 and scale 3. A .NET Date carries finer
   ''' ticks than that type stores, so a value with sub-millisecond detail may not match exactly
   ''' after a round trip through the database.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Nullable(Of Date)
	   Get
		   Return _CreatedOn
	   End Get
	   Set(ByVal Value As Nullable(Of Date))
		   _CreatedOn = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Kept separate from CreatedBy. No member copies created values into the modified ones when a
   ''' row is first built.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ModifiedBy() As Nullable(Of Integer)
	   Get
		   Return _ModifiedBy
	   End Get
	   Set(ByVal Value As Nullable(Of Integer))
		   _ModifiedBy = Value
	   End Set
   End Property
	
   ''' <summary>
   ''' Like CreatedOn, this is a nullable datetime column. Nothing checks that ModifiedOn is not
   ''' earlier than CreatedOn, so any pair of dates is accepted.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property ModifiedOn() As Nullable(Of Date)
	   Get
		   Return _ModifiedOn
	   End Get
	   Set(ByVal Value As Nullable(Of Date))
		   ' Assigning a new Date replaces the previous value outright; no earlier modification
		   ' time is kept.
		   _ModifiedOn = Value
	   End Set
   End Property
	
#End Region

End Class
End Namespace
