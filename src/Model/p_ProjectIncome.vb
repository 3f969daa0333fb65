' Holds one year's income figures for a loan case as a plain record, with a private backing field
' and a public overridable property for each column. Objects are filled either through the
' fifteen-argument constructor or by setting properties after the parameterless one. No member
' validates, computes or stores anything beyond its own field. Each property carries an
' AdDbColumnInfoAttribute whose arguments describe the matching database column: its name,
' database and .NET types, size, nullability, and key and foreign-key flags. These arguments are
' metadata only, and nothing in the class checks field values against them.
Namespace Model

	
	''' <summary>
	''' Every value field is Nullable, so a freshly built object reports Nothing rather than zero
	''' for each figure. This lets a missing figure be told apart from a real zero.
	''' </summary>
	Public Class p_ProjectIncome
	
		''' <summary>
		''' Stays Nothing until a caller or the full constructor assigns it; its column metadata
		''' describes an identity, auto-increment primary key.
		''' </summary>
		Private _ProjectIncomeId As Nullable(Of Integer)
		
		Private _LoanCaseId As Nullable(Of Integer)
		
		Private _YearNo As Nullable(Of Integer)
		
		''' <summary>
		''' The money fields from here on are Integers, so they cannot hold fractions. Reading
		''' .Value on any of them while it is Nothing throws InvalidOperationException.
		''' </summary>
		Private _SalesRevenue As Nullable(Of Integer)
		
		Private _CostOfSales As Nullable(Of Integer)
		
		''' <summary>
		''' Stored, not derived: changing SalesRevenue or CostOfSales never updates it. With
		''' SalesRevenue 100 and CostOfSales 60, it keeps whatever was last assigned, possibly
		''' Nothing, until a caller sets 40 explicitly.
		''' </summary>
		Private _GrossMargin As Nullable(Of Integer)
		
		Private _OverHeadCost As Nullable(Of Integer)
		
		''' <summary>
		''' Also stored independently; it is not recalculated from GrossMargin and OverHeadCost when
		''' either of them changes.
		''' </summary>
		Private _Surplus As Nullable(Of Integer)
		
		''' <summary>
		''' Percentages are whole numbers here, so a caller holding 12.5 must round it before
		''' assigning.
		''' </summary>
		Private _ReturnPercentage As Nullable(Of Integer)
		
		Private _InvestmentPercentage As Nullable(Of Integer)
		
		Private _Remarks As String
		
		''' <summary>
		''' None of the four audit fields is filled automatically; each stays Nothing unless a
		''' caller sets it.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		
		Private _CreatedOn As Nullable(Of DateTime)
		
		Private _LastModifiedBy As Nullable(Of Integer)
		
		Private _LastModifiedOn As Nullable(Of DateTime)
		
		
		''' <summary>
		''' Leaves every field Nothing, for callers that set properties one at a time, for example
		''' with an object initialiser.
		''' </summary>
		Public Sub New()
			MyBase.New
		End Sub
		
		
		''' <summary>
		''' Arguments are positional, and twelve of them share the type Nullable(Of Integer).
		''' Swapping two of them, such as costofsales and grossmargin, still compiles and stores
		''' each value in the wrong field. Named arguments avoid that.
		''' </summary>
		Public Sub New(ByVal projectincomeid As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal yearno As Nullable(Of Integer), ByVal salesrevenue As Nullable(Of Integer), ByVal costofsales As Nullable(Of Integer), ByVal grossmargin As Nullable(Of Integer), ByVal overheadcost As Nullable(Of Integer), ByVal surplus As Nullable(Of Integer), ByVal returnpercentage As Nullable(Of Integer), ByVal investmentpercentage As Nullable(Of Integer), ByVal remarks As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			MyBase.New
			' Each value is assigned as given, with no checks, so Nothing is accepted even for
			' columns the metadata marks as not allowing nulls.
			Me._ProjectIncomeId = projectincomeid
			Me._LoanCaseId = loancaseid
			Me._YearNo = yearno
			Me._SalesRevenue = salesrevenue
			Me._CostOfSales = costofsales
			Me._GrossMargin = grossmargin
			Me._OverHeadCost = overheadcost
			Me._Surplus = surplus
			Me._ReturnPercentage = returnpercentage
			Me._InvestmentPercentage = investmentpercentage
			Me._Remarks = remarks
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
		
		''' <summary>
		''' These flags describe the column as the read-only identity primary key that never holds
		''' null. The setter below still accepts any value, including Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="ProjectIncomeId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
    IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ProjectIncomeId() As Nullable(Of Integer)
			Get
				' Returns the stored Nullable as is; check HasValue before using .Value, since the
				' parameterless constructor leaves it Nothing.
				Return Me._ProjectIncomeId
			End Get
			Set
				Me._ProjectIncomeId = value
			End Set
		End Property
		
		''' <summary>
		''' Described as a required foreign key to the LoanCaseId column of table p_LoanCase, tying
		''' each income row to one loan case. The class itself does not check that such a case
		''' exists.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="LoanCaseId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, _
    FkColumnName:="LoanCaseId", FkTableName:="p_LoanCase", NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LoanCaseId() As Nullable(Of Integer)
			Get
				Return Me._LoanCaseId
			End Get
			Set
				Me._LoanCaseId = value
			End Set
		End Property
		
		''' <summary>
		''' Not nullable in the metadata and not a key. No range is enforced in the setter, so 0 or
		''' a negative year is accepted.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="YearNo", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=false, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property YearNo() As Nullable(Of Integer)
			Get
				Return Me._YearNo
			End Get
			Set
				Me._YearNo = value
			End Set
		End Property
		
		''' <summary>
		''' From this column on, the numeric columns allow nulls, matching the Nullable(Of Integer)
		''' property type, where Nothing marks an absent figure.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="SalesRevenue", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property SalesRevenue() As Nullable(Of Integer)
			Get
				Return Me._SalesRevenue
			End Get
			Set
				Me._SalesRevenue = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="CostOfSales", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CostOfSales() As Nullable(Of Integer)
			Get
				Return Me._CostOfSales
			End Get
			Set
				Me._CostOfSales = value
			End Set
		End Property
		
		''' <summary>
		''' The metadata gives every money column the same int shape, with NumericPrecision 10. A
		''' total larger than Integer.MaxValue therefore cannot be held, and converting one into
		''' this type raises OverflowException.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="GrossMargin", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property GrossMargin() As Nullable(Of Integer)
			Get
				Return Me._GrossMargin
			End Get
			Set
				Me._GrossMargin = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="OverHeadCost", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property OverHeadCost() As Nullable(Of Integer)
			Get
				Return Me._OverHeadCost
			End Get
			Set
				Me._OverHeadCost = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="Surplus", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property Surplus() As Nullable(Of Integer)
			Get
				Return Me._Surplus
			End Get
			Set
				Me._Surplus = value
			End Set
		End Property
		
		''' <summary>
		''' Same int shape as the money columns, so the percentage is stored as a whole number
		''' rather than a fraction of one.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="ReturnPercentage", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ReturnPercentage() As Nullable(Of Integer)
			Get
				Return Me._ReturnPercentage
			End Get
			Set
				Me._ReturnPercentage = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="InvestmentPercentage", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property InvestmentPercentage() As Nullable(Of Integer)
			Get
				Return Me._InvestmentPercentage
			End Get
			Set
				Me._InvestmentPercentage = value
			End Set
		End Property
		
		''' <summary>
		''' The only text column, described as varchar of size 255. The setter stores longer strings
		''' unchanged, so any length limit is left to whatever writes the row.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String,ColumnDescription:="", _
    ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property Remarks() As String
			Get
				Return Me._Remarks
			End Get
			Set
				Me._Remarks = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set
				Me._CreatedBy = value
			End Set
		End Property
		
		''' <summary>
		''' The metadata records a database-side default for this column, which the property does
		''' not apply. A new object still reports Nothing here until it is set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="", _
    ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Date), IsPrimaryKey:=false, HasDefaultValue:=true, _
    DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set
				Me._CreatedOn = value
			End Set
		End Property
		
		''' <summary>
		''' Holds whatever user number the caller supplies; nothing here links it to CreatedBy or
		''' requires it when LastModifiedOn is set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="", _
    ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set
				Me._LastModifiedBy = value
			End Set
		End Property
		
		''' <summary>
		''' Unlike CreatedOn, no default is recorded for this column. Nothing in the class refreshes
		''' it when other properties change, so setting SalesRevenue leaves it untouched.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="", _
    ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=false, IsKey:=false, AllowDbNull:=true, _
    IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, _
    DataType:=GetType(Date), IsPrimaryKey:=false, HasDefaultValue:=false, _
    DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set
				' Setters store the value directly, with no change notification or dirty tracking,
				' so a caller that needs to know an edit happened must record that itself.
				Me._LastModifiedOn = value
			End Set
		End Property
		
	End Class
	
End Namespace
