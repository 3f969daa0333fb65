' Holds one dividend calculation record as a plain data object with nine private fields, each
' exposed through an overridable property and filled either one at a time or all at once by the
' full constructor. Each property carries an AdDbColumnInfoAttribute giving the matching column's
' name, database type, size, nullability and key or foreign-key role, so the table layout sits
' beside the values. No property depends on another, so they can be set in any order.
Imports System
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
	Public Class sh_DividendCalculation  
		''' <summary>
		''' Nullable so a record can exist without an identity value, which the attribute on its
		''' property marks as database-generated and read-only.
		''' </summary>
		Private _DividendCalculationId as Nullable(Of Int32)
		Private _MemberId as Nullable(Of Int32)
		Private _FinancialYearId as Nullable(Of Int32)
		Private _Product as String
		''' <summary>
		''' The dividend amount is kept as text, not as a number, matching the varchar column, so
		''' any arithmetic on it needs parsing first.
		''' </summary>
		Private _Dividend as String
		Private _PaidOn as Nullable(Of DateTime)
		Private _ScrollNo as Nullable(Of Int32)
		''' <summary>
		''' Paired with a char(10) column; fixed-length char columns pad stored values with trailing
		''' spaces up to 10 characters, so comparisons on values read back should allow for that.
		''' </summary>
		Private _PaidUnPaid as String
		Private _Post as String
		
		''' <summary>
		''' Leaves every field at its default: the Nullable fields have no value and the strings are
		''' Nothing.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Arguments map one-to-one, in declaration order, onto the nine fields, with no validation
		''' or trimming. For example, a Product longer than 50 characters is stored as given.
		''' </summary>
		Public Sub New( dividendcalculationid as Nullable(Of Int32),  memberid as Nullable(Of Int32),  financialyearid as Nullable(Of Int32),  product as String,  dividend as String,  paidon as Nullable(Of DateTime), _
			 scrollno as Nullable(Of Int32),  paidunpaid as String,  post as String)
			_DividendCalculationId = dividendcalculationid
			_MemberId = memberid
			_FinancialYearId = financialyearid
			_Product = product
			_Dividend = dividend
			_PaidOn = paidon
			_ScrollNo = scrollno
			_PaidUnPaid = paidunpaid
			_Post = post
		End Sub
		
		''' <summary>
		''' Marked as the identity, auto-increment, non-nullable primary key and read-only. The
		''' setter still accepts any value, including Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "DividendCalculationId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false _
		, IsKey := false, AllowDbNull := false, IsIdentity := true, IsAutoIncrement := true, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := true, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := true, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property DividendCalculationId() as Nullable(Of Int32)
			Get
				Return _DividendCalculationId
			End Get
			Set(Value as Nullable(Of Int32))
				_DividendCalculationId = Value
			End Set
		End Property
		
		''' <summary>
		''' The only property declared as a foreign key, pointing at the MemberId column of
		''' sh_Member. Nothing here checks that the referenced member exists.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "MemberId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "MemberId", FkTableName := "sh_Member", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property MemberId() as Nullable(Of Int32)
			Get
				Return _MemberId
			End Get
			Set(Value as Nullable(Of Int32))
				_MemberId = Value
			End Set
		End Property
		
		''' <summary>
		''' Nullable int column with no foreign-key link recorded in its attribute, unlike MemberId.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "FinancialYearId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property FinancialYearId() as Nullable(Of Int32)
			Get
				Return _FinancialYearId
			End Get
			Set(Value as Nullable(Of Int32))
				_FinancialYearId = Value
			End Set
		End Property
		
		''' <summary>
		''' Declared as varchar of size 50. The setter does not enforce that length, so a longer
		''' value only fails, if at all, when it reaches the database.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "Product", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
		Public Overridable Property Product() as String
			Get
				Return _Product
			End Get
			Set(Value as String)
				_Product = Value
			End Set
		End Property
		
		''' <summary>
		''' Same varchar(50) shape as Product. Because it is a string, values such as "12.5" and
		''' "12.50" are distinct here even if equal as numbers.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "Dividend", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
		Public Overridable Property Dividend() as String
			Get
				Return _Dividend
			End Get
			Set(Value as String)
				_Dividend = Value
			End Set
		End Property
		
		''' <summary>
		''' Maps to a datetime column with precision 23 and scale 3, so milliseconds are the finest
		''' stored unit. Having no value leaves the column nullable as declared.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "PaidOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property PaidOn() as Nullable(Of DateTime)
			Get
				Return _PaidOn
			End Get
			Set(Value as Nullable(Of DateTime))
				_PaidOn = Value
			End Set
		End Property
		
		''' <summary>
		''' Nullable int column with no key or foreign-key role recorded.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "ScrollNo", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property ScrollNo() as Nullable(Of Int32)
			Get
				Return _ScrollNo
			End Get
			Set(Value as Nullable(Of Int32))
				_ScrollNo = Value
			End Set
		End Property
		
		''' <summary>
		''' Declared as char(10), a fixed-length column. A value such as "Paid" would come back from
		''' the database as "Paid" followed by six spaces.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "PaidUnPaid", ColumnOrdinal := 0, ColumnSize := 10, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "char")> _
		Public Overridable Property PaidUnPaid() as String
			Get
				Return _PaidUnPaid
			End Get
			Set(Value as String)
				_PaidUnPaid = Value
			End Set
		End Property
		
		''' <summary>
		''' Same char(10) shape as PaidUnPaid, so the same padding applies to values read back from
		''' the database.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "Post", ColumnOrdinal := 0, ColumnSize := 10, IsUnique := false _
		, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false _
		, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "char")> _
		Public Overridable Property Post() as String
			Get
				Return _Post
			End Get
			Set(Value as String)
				' Stored as given, like every other setter here, with no trimming or length check.
				_Post = Value
			End Set
		End Property
		
	End Class
End Namespace
