' Holds one saving interest chart detail row as a plain object: each of the nine values sits in a
' private nullable field behind an Overridable property whose getter and setter do nothing but
' read or write that field. Each property carries an AdDbColumnInfoAttribute describing the
' matching database column, with its name, SQL type, nullability, and key and foreign-key links,
' for any code that reads the attribute; the class never reads it. An object is built either empty
' and then filled through the setters, or in one step through the full constructor, which writes
' the fields directly. No value is checked, so Nothing passes through even for a column the
' metadata marks as not-null.
Namespace Model

Public Class b_SavingInterestChartDetail
    
    #Region " Primitive Properties "

    Private _SavingInterestChartDetailId As Nullable(Of Integer)
	
    ''' <summary>
    ''' The metadata marks this column as the identity, auto-increment, read-only primary key, yet
    ''' the setter still accepts any value, and an object built with the empty constructor has
    ''' Nothing here until something assigns it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SavingInterestChartDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SavingInterestChartDetailId() As Nullable(Of Integer)
		Get
			Return _SavingInterestChartDetailId
		End Get
		Set
			_SavingInterestChartDetailId = Value
		End Set
	End Property
	
    Private _SavingInterestChartId As Nullable(Of Integer)
	
    ''' <summary>
    ''' Links the detail to its parent chart through a foreign key to
    ''' b_SavingInterestChart.SavingInterestChartId; the column is declared not-null, though the
    ''' Nullable property type still allows Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SavingInterestChartId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SavingInterestChartId", FkTableName:="b_SavingInterestChart", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SavingInterestChartId() As Nullable(Of Integer)
		Get
			Return _SavingInterestChartId
		End Get
		Set
			_SavingInterestChartId = Value
		End Set
	End Property
	
    Private _AccountCategory As Nullable(Of Integer)
	
    ''' <summary>
    ''' The metadata maps this value to b_Code.CodeId, so it holds the id of a b_Code row rather
    ''' than a category number defined in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountCategory", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountCategory() As Nullable(Of Integer)
		Get
			Return _AccountCategory
		End Get
		Set
			_AccountCategory = Value
		End Set
	End Property
	
    Private _ExtraInterestRate As Nullable(Of Decimal)
	
    ''' <summary>
    ''' Maps to numeric with precision 4 and scale 2, meaning two digits before and two after the
    ''' point. For example, 1.25 and 99.99 fit, while 100.00 needs five digits and does not fit the
    ''' column. The column is also declared not-null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExtraInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property ExtraInterestRate() As Nullable(Of Decimal)
		Get
			Return _ExtraInterestRate
		End Get
		Set
			_ExtraInterestRate = Value
		End Set
	End Property
	
    Private _MinimumInterestAmount As Nullable(Of Decimal)
	
    ''' <summary>
    ''' This is the only money-typed column and, unlike the rate, it allows database nulls, so
    ''' Nothing here matches an empty column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MinimumInterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property MinimumInterestAmount() As Nullable(Of Decimal)
		Get
			Return _MinimumInterestAmount
		End Get
		Set
			_MinimumInterestAmount = Value
		End Set
	End Property
	
    Private _CreatedBy As Nullable(Of Integer)
	
    ''' <summary>
    ''' This and the three properties below are audit values that allow database nulls. CreatedBy
    ''' carries no foreign-key metadata. Nothing in this class fills any of them, so they hold only
    ''' what a caller assigns.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set
			_CreatedBy = Value
		End Set
	End Property
	
    Private _CreatedOn As Nullable(Of Date)
	
    ''' <summary>
    ''' Maps to SQL datetime with three fractional-second digits, so a Date with finer ticks may not
    ''' come back identical after a round trip through the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
		Get
			Return _CreatedOn
		End Get
		Set
			_CreatedOn = Value
		End Set
	End Property
	
    Private _LastModifiedBy As Nullable(Of Integer)
	
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set
			_LastModifiedBy = Value
		End Set
	End Property
	
    Private _LastModifiedOn As Nullable(Of Date)
	
    ''' <summary>
    ''' Same datetime mapping as CreatedOn. This class never updates it when another property
    ''' changes; keeping it current is up to the caller.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
		Get
			Return _LastModifiedOn
		End Get
		Set
			_LastModifiedOn = Value
		End Set
	End Property
	
	#End Region
	
	#Region " Constructors "

	''' <summary>
	''' Leaves every field Nothing, for callers that assign the properties one by one afterward.
	''' </summary>
	Public Sub New()
    
    End Sub
    
    ''' <summary>
    ''' The parameters come in the same order as the properties are declared. Because every type is
    ''' Nullable, passing Nothing for any argument leaves that value empty.
    ''' </summary>
    Public Sub New(ByVal savinginterestchartdetailid As Nullable(Of Integer), ByVal savinginterestchartid As Nullable(Of Integer), ByVal accountcategory As Nullable(Of Integer), ByVal extrainterestrate As Nullable(Of Decimal), ByVal minimuminterestamount As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        
			' Writes the fields rather than the properties, so a derived class that overrides a
			' setter is not called from here. VB names ignore case, so inside this constructor
			' each parameter hides the property of the same name. A bare
			' SavingInterestChartDetailId here would mean the parameter, not the property.
			Me._SavingInterestChartDetailId = savinginterestchartdetailid
			Me._SavingInterestChartId = savinginterestchartid
			Me._AccountCategory = accountcategory
			Me._ExtraInterestRate = extrainterestrate
			Me._MinimumInterestAmount = minimuminterestamount
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon

    End Sub

    #End Region  

End Class

End Namespace
