Namespace Model
    
	''' <summary>
	''' Holds one sh_DividendCalculationMethod row. Every field is nullable so that "no value" can
	''' be told apart from zero or False; the data access class relies on this through HasValue to
	''' decide which columns Update writes and which get DBNull on insert.
	''' </summary>
	Public Class sh_DividendCalculationMethod
		
		''' <summary>
		''' The database generates this identity key. Insert returns it through a ByRef argument and
		''' does not store it here.
		''' </summary>
		Private _DividendCalculationMethodId As Integer?
		Private _FinancialYearId As Integer?
		Private _DividendPercentage As Integer?
		Private _Method As Boolean?
		
		''' <summary>
		''' The data access class needs this parameterless constructor, because BuildList and
		''' ToListOfObjects create empty items and then fill their properties.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Sets all four fields at once, values with no value included. Passing an id here has no
		''' effect on Insert, which never sends the key column.
		''' </summary>
		Public Sub New(ByVal dividendcalculationmethodid As Integer?, ByVal financialyearid As Integer?, ByVal dividendpercentage As Integer?, ByVal method As Boolean?)
			_DividendCalculationMethodId = dividendcalculationmethodid
			_FinancialYearId = financialyearid
			_DividendPercentage = dividendpercentage
			_Method = method
		End Sub
		
		''' <summary>
		''' The attribute marks this column as an identity, primary key, read-only and not nullable,
		''' which is why Insert leaves it out of its column list.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DividendCalculationMethodId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DividendCalculationMethodId() As Integer?
			Get
				Return _DividendCalculationMethodId
			End Get
			Set
				_DividendCalculationMethodId = value
			End Set
		End Property
		
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property FinancialYearId() As Integer?
			Get
				Return _FinancialYearId
			End Get
			Set
				_FinancialYearId = value
			End Set
		End Property
		
		''' <summary>
		''' Stored as an int column, so only whole-number percentages can be held.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DividendPercentage", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DividendPercentage() As Integer?
			Get
				Return _DividendPercentage
			End Get
			Set
				_DividendPercentage = value
			End Set
		End Property
		
		''' <summary>
		''' Maps to a bit column; Nothing stands for NULL, while True and False are the stored
		''' values.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="Method", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property Method() As Boolean?
			Get
				Return _Method
			End Get
			Set
				_Method = value
			End Set
		End Property
		
	End Class
	
End Namespace
