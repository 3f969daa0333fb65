' Holds one row of a table of limit records for an account. Each column has a nullable backing
' field and an Overridable property. Each property carries an AdDbColumnInfoAttribute whose
' arguments record the column name, database type, size, nullability, identity and key or
' foreign-key links, so the column metadata lives on the property itself. No property checks or
' derives anything: each getter returns its field and each setter stores the value as given. An
' instance is filled either one property at a time after the empty constructor, or all at once
' through the fifteen-argument constructor, which writes the backing fields directly.
Namespace Model
	''' <summary>
	''' Every property is Overridable, so a subclass can replace any getter or setter. The
	''' constructor below still bypasses those overrides because it assigns fields, not properties.
	''' </summary>
	Public Class c_CCAddLimit
	
	
		''' <summary>
		''' Every field is either a Nullable value type or a String, so a fresh instance starts with
		''' all fifteen values Nothing. That includes columns whose attribute says
		''' AllowDbNull:=False; the class never enforces that flag.
		''' </summary>
		Private _CcAddLimitId As Integer?
		''' <summary>
		''' The attribute marks this column as identity, auto-increment, read-only and primary key,
		''' so the database assigns the number. The property still has a public setter, and it stays
		''' Nothing until someone assigns it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CcAddLimitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CcAddLimitId As Integer?
			Get 
				Return _CcAddLimitId
			End Get
	        
			Set
				_CcAddLimitId = value
			End Set
		End Property 
		
	
		Private _AccountId As Integer?
		''' <summary>
		''' Declared as a foreign key to AccountId in b_Account. Only the integer id is kept; there
		''' is no reference to the account row itself.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountId As Integer?
			Get 
				Return _AccountId
			End Get
	        
			Set
				_AccountId = value
			End Set
		End Property 
		
	
		Private _AddExtentionLimitFlag As String
		''' <summary>
		''' The attribute describes a char column of size 1 holding one of three codes: A, E or R.
		''' The String property accepts any text, so a value such as "AE" or "" is not rejected at
		''' this level.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="A-Additional or  E-Extention or  R-Renewal", ColumnName:="AddExtentionLimitFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
		Public Overridable Property AddExtentionLimitFlag As String
			Get 
				Return _AddExtentionLimitFlag
			End Get
	        
			Set
				_AddExtentionLimitFlag = value
			End Set
		End Property 
		
	
		Private _FromDate As DateTime?
		''' <summary>
		''' FromDate, SanctionedDate and AddLimitExpiryDate are independent datetime columns. No
		''' code here orders them or checks that one falls before another.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property FromDate As DateTime?
			Get 
				Return _FromDate
			End Get
	        
			Set
				_FromDate = value
			End Set
		End Property 
		
	
		Private _AddLimitSanctionAmount As Decimal?
		''' <summary>
		''' The column is SQL money and the attribute names SqlMoney as the provider type, while the
		''' property is Decimal?. A value such as 250000.50 is therefore held as an exact decimal,
		''' not a floating-point number.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AddLimitSanctionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property AddLimitSanctionAmount As Decimal?
			Get 
				Return _AddLimitSanctionAmount
			End Get
	        
			Set
				_AddLimitSanctionAmount = value
			End Set
		End Property 
		
	
		Private _SanctionedDate As DateTime?
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="SanctionedDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property SanctionedDate As DateTime?
			Get 
				Return _SanctionedDate
			End Get
	        
			Set
				_SanctionedDate = value
			End Set
		End Property 
		
	
		Private _Period As Integer?
		''' <summary>
		''' A count whose unit is given by PeriodUnitId. Neither value is used here to compute
		''' anything.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Period", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property Period As Integer?
			Get 
				Return _Period
			End Get
	        
			Set
				_Period = value
			End Set
		End Property 
		
	
		Private _PeriodUnitId As Integer?
		''' <summary>
		''' Foreign key to CodeId in b_Code, so the unit of Period is a code row rather than a fixed
		''' enumeration in this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PeriodUnitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property PeriodUnitId As Integer?
			Get 
				Return _PeriodUnitId
			End Get
	        
			Set
				_PeriodUnitId = value
			End Set
		End Property 
		
	
		Private _AddLimitExpiryDate As DateTime?
		''' <summary>
		''' Stored as its own value. It is never recalculated from FromDate, Period and
		''' PeriodUnitId, so changing any of those leaves this date as it was.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="AddLimitExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property AddLimitExpiryDate As DateTime?
			Get 
				Return _AddLimitExpiryDate
			End Get
	        
			Set
				_AddLimitExpiryDate = value
			End Set
		End Property 
		
	
		Private _ExtraInterestRate As Decimal?
		''' <summary>
		''' The attribute allows null here, so Nothing is a normal state for this column, unlike the
		''' date and amount columns above it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExtraInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property ExtraInterestRate As Decimal?
			Get 
				Return _ExtraInterestRate
			End Get
	        
			Set
				_ExtraInterestRate = value
			End Set
		End Property 
		
	
		Private _PassedBy As Decimal?
		''' <summary>
		''' Declared as a foreign key to UserId in a_User with a numeric column, so the property is
		''' Decimal?. CreatedBy and LastModifiedBy, which are not marked as foreign keys, are
		''' Integer? instead.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="UserId", FkTableName:="a_User", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property PassedBy As Decimal?
			Get 
				Return _PassedBy
			End Get
	        
			Set
				_PassedBy = value
			End Set
		End Property 
		
	
		Private _CreatedBy As Integer?
		''' <summary>
		''' The four audit columns from here down all allow null. Nothing in this class stamps them
		''' with a user or time, so they hold only what the caller sets.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy As Integer?
			Get 
				Return _CreatedBy
			End Get
	        
			Set
				_CreatedBy = value
			End Set
		End Property 
		
	
		Private _CreatedOn As DateTime?
		''' <summary>
		''' Not filled automatically on construction. An instance made with the empty constructor
		''' has Nothing here until it is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn As DateTime?
			Get 
				Return _CreatedOn
			End Get
	        
			Set
				_CreatedOn = value
			End Set
		End Property 
		
	
		Private _LastModifiedBy As Integer?
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy As Integer?
			Get 
				Return _LastModifiedBy
			End Get
	        
			Set
				_LastModifiedBy = value
			End Set
		End Property 
		
	
		Private _LastModifiedOn As DateTime?
		''' <summary>
		''' As with CreatedOn, this value does not change when other properties are set. Any update
		''' of it must be done explicitly.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn As DateTime?
			Get 
				Return _LastModifiedOn
			End Get
	        
			Set
				_LastModifiedOn = value
			End Set
		End Property 
		
	
	
			
		''' <summary>
		''' Leaves all fields Nothing, for callers that set properties one by one.
		''' </summary>
		Public Sub New () 
			
		End Sub
		
	
		''' <summary>
		''' Parameters follow the property declaration order and are usually passed positionally.
		''' Reordering or inserting one can silently change meaning where neighbouring types match.
		''' For example, swapping fromdate and sanctioneddate, both DateTime?, still compiles but
		''' stores each date in the other column.
		''' </summary>
		Public Sub New (
		ByVal ccaddlimitid As Integer?, ByVal accountid As Integer?, ByVal addextentionlimitflag As String, ByVal fromdate As DateTime?, ByVal addlimitsanctionamount As Decimal?, ByVal sanctioneddate As DateTime?, ByVal period As Integer?, ByVal periodunitid As Integer?, ByVal addlimitexpirydate As DateTime?, ByVal extrainterestrate As Decimal?, ByVal passedby As Decimal?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime? 
		)
			
	
				' Assigns backing fields rather than properties, so overridden setters in a
				' subclass are not run for values passed here.
				_CcAddLimitId = ccaddlimitid
				_AccountId = accountid
				' The flag string is stored exactly as passed, with no trimming or upper-casing,
				' so "a" and "A" stay distinct.
				_AddExtentionLimitFlag = addextentionlimitflag
				_FromDate = fromdate
				' The amount is copied without rounding; any scale the money column imposes is
				' outside this class.
				_AddLimitSanctionAmount = addlimitsanctionamount
				_SanctionedDate = sanctioneddate
				_Period = period
				_PeriodUnitId = periodunitid
				' The expiry date is taken as given, even if it disagrees with fromdate, period
				' and periodunitid in the same call.
				_AddLimitExpiryDate = addlimitexpirydate
				_ExtraInterestRate = extrainterestrate
				' passedby arrives as Decimal?, so an Integer user id supplied by a caller widens
				' to Decimal without an explicit conversion.
				_PassedBy = passedby
				_CreatedBy = createdby
				_CreatedOn = createdon
				_LastModifiedBy = lastmodifiedby
				' Every field receives a parameter. Adding a column therefore means adding a
				' field, an attributed property, a constructor parameter and an assignment here
				' together, or the new column is never set through this constructor.
				_LastModifiedOn = lastmodifiedon
		End Sub
			
	End Class
End Namespace
