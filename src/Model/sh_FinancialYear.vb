Namespace Model
    
	''' <summary>
	''' Holds one FinancialYear row. Every value column is nullable or a reference type, so a column
	''' that was not read or is NULL stays Nothing instead of taking a default such as 0 or
	''' DateTime.MinValue.
	''' </summary>
	Public Class sh_FinancialYear
		
		''' <summary>
		''' The identity key, generated by the database when a row is added.
		''' </summary>
		Private _FinancialYearId As Integer?
		''' <summary>
		''' A String, so Nothing already stands for NULL without a Nullable wrapper.
		''' </summary>
		Private _FinancialYear As String
		Private _StartDate As DateTime?
		Private _EndDate As DateTime?
		
		''' <summary>
		''' The parameterless constructor lets reflection-based mapping create an empty instance and
		''' then fill its properties.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Sets all four fields directly, and no check is made that StartDate comes before EndDate.
		''' </summary>
		Public Sub New(ByVal financialyearid As Integer?, ByVal financialyear As String, ByVal startdate As DateTime?, ByVal enddate As DateTime?)
			_FinancialYearId = financialyearid
			_FinancialYear = financialyear
			_StartDate = startdate
			_EndDate = enddate
		End Sub
		
		''' <summary>
		''' The attribute marks this column as an identity, primary key, read-only and not nullable,
		''' so the database assigns its value.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property FinancialYearId() As Integer?
			Get
				Return _FinancialYearId
			End Get
			Set
				_FinancialYearId = value
			End Set
		End Property
		
		''' <summary>
		''' ColumnSize 50 records the declared length of the varchar column. The property itself
		''' does not limit how long a string can be.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="FinancialYear", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property FinancialYear() As String
			Get
				Return _FinancialYear
			End Get
			Set
				_FinancialYear = value
			End Set
		End Property
		
		''' <summary>
		''' StartDate and EndDate are independent nullable values, and nothing in this class keeps
		''' them in any order.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="StartDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property StartDate() As DateTime?
			Get
				Return _StartDate
			End Get
			Set
				_StartDate = value
			End Set
		End Property
		
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EndDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property EndDate() As DateTime?
			Get
				Return _EndDate
			End Get
			Set
				_EndDate = value
			End Set
		End Property
		
	End Class
	
End Namespace
