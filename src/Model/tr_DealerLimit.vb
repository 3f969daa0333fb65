' Holds one row of the dealer limit table as an AdEntity subclass. It has thirteen nullable
' backing fields, an empty constructor, a constructor that fills every field, and one property per
' field. Each property carries an AdDbColumnInfoAttribute describing the mapped column. The only
' logic in the file is storing and returning values, so limits, date ranges and flags are kept
' exactly as given, with no check between them.
Imports System
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports AdDataAccess

Namespace Model
	
	''' <summary>
	''' Shaped like tr_Deal: both constructors call the AdEntity constructor, and each property
	''' reads or writes exactly one private field.
	''' </summary>
	Public Class tr_DealerLimit
		Inherits AdEntity

		#Region "Local variables representing column values"
		
		''' <summary>
		''' All fields are Nullable, so a parameterless instance starts with HasValue False
		''' everywhere. _DealerLimitId backs the column marked as primary key, identity and
		''' read-only.
		''' </summary>
		Private _DealerLimitId As Nullable(Of Integer)
		''' <summary>
		''' Unlike the Integer? user-like fields below, this one is Decimal? and maps to a numeric
		''' column with precision 18 and scale 0. Converting it to Integer fails for values outside
		''' Integer's range: CInt(3000000000D) throws OverflowException.
		''' </summary>
		Private _UserId As Nullable(Of Decimal)
		''' <summary>
		''' FromDate and ToDate are independent. A ToDate earlier than FromDate, or either left as
		''' Nothing, is stored without complaint.
		''' </summary>
		Private _FromDate As Nullable(Of Date)
		Private _ToDate As Nullable(Of Date)
		''' <summary>
		''' Both amounts map to decimal columns with precision 18 and scale 0, so the columns hold
		''' whole numbers. The class does not relate them: a LimitPerDeal of 500 with a
		''' TotalLimitAmount of 100 is accepted.
		''' </summary>
		Private _TotalLimitAmount As Nullable(Of Decimal)
		Private _LimitPerDeal As Nullable(Of Decimal)
		''' <summary>
		''' Three-state flag: True, False or Nothing. In a VB If condition, Nothing takes the same
		''' branch as False, so test HasValue where "unset" must differ from False.
		''' </summary>
		Private _IsAddlLimit As Nullable(Of Boolean)
		''' <summary>
		''' PassedBy and PassedOn are set separately, and neither is filled when the other changes.
		''' </summary>
		Private _PassedBy As Nullable(Of Integer)
		Private _PassedOn As Nullable(Of Date)
		''' <summary>
		''' Audit fields are plain storage. No member of this class stamps them on creation or
		''' change.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of Date)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of Date)

		#End Region
	
		#Region "Constructors"

		''' <summary>
		''' Initializes a new instance of the <see cref="tr_DealerLimit"/> class.
		''' </summary>
		Public Sub New()
			' Leaves every field without a value. Only DealerLimitId has AllowDbNull false in its
			' metadata, so every other property may legitimately stay Nothing.
			MyBase.New
		End Sub 
	
		''' <summary>
		''' Initializes a new instance of the <see cref="tr_DealerLimit"/> class.
		''' </summary>
		Public Sub New(ByVal dealerlimitid As Nullable(Of Integer), ByVal userid As Nullable(Of Decimal), ByVal fromdate As Nullable(Of Date), ByVal todate As Nullable(Of Date), ByVal totallimitamount As Nullable(Of Decimal), ByVal limitperdeal As Nullable(Of Decimal), ByVal isaddllimit As Nullable(Of Boolean), ByVal passedby As Nullable(Of Integer), ByVal passedon As Nullable(Of Date), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
			' Parameters follow the field order. The three Decimal? parameters userid,
			' totallimitamount and limitperdeal share a type, so passing them out of order still
			' compiles.
			MyBase.New
			' Assigns the fields directly, bypassing the Overridable setters, so overrides in a
			' derived class do not run for constructor values.
			Me._DealerLimitId = dealerlimitid
			Me._UserId = userid
			Me._FromDate = fromdate
			Me._ToDate = todate
			Me._TotalLimitAmount = totallimitamount
			Me._LimitPerDeal = limitperdeal
			Me._IsAddlLimit = isaddllimit
			Me._PassedBy = passedby
			Me._PassedOn = passedon
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

		#End Region
		
		#Region "Source Table Properties"

		''' <summary>
		''' 	Gets or sets the DealerLimitId.
		''' </summary>
		''' <value>The DealerLimitId.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealerLimitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property DealerLimitId() As Nullable(Of Integer)
			Get 
				' Returns Nothing until assigned. The metadata marks this column as primary key,
				' identity and auto-increment, with AllowDbNull false.
				Return Me._DealerLimitId
			End Get
			Set
				' Accepts any value, Nothing included. The IsReadOnly flag in the attribute is
				' metadata only and is not enforced here.
				Me._DealerLimitId = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the UserId.
		''' </summary>
		''' <value>The UserId.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="UserId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>  _
		Public Overridable Property UserId() As Nullable(Of Decimal)
			Get 
				' Returns a Decimal? even though the other user-like fields in this file are
				' Integer?. Comparing them mixes Decimal and Integer operands.
				Return Me._UserId
			End Get
			Set
				' A fractional value such as 12.5 is stored as is here, although the column's
				' scale of 0 leaves no room for the .5.
				Me._UserId = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the FromDate.
		''' </summary>
		''' <value>The FromDate.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property FromDate() As Nullable(Of Date)
			Get 
				' Returns Nothing when the range has no start. This class treats that like any
				' other value.
				Return Me._FromDate
			End Get
			Set
				Me._FromDate = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the ToDate.
		''' </summary>
		''' <value>The ToDate.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property ToDate() As Nullable(Of Date)
			Get 
				' No check ties this to FromDate. Code that tests whether a date falls in the
				' range must decide itself how to treat Nothing at either end.
				Return Me._ToDate
			End Get
			Set
				Me._ToDate = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the TotalLimitAmount.
		''' </summary>
		''' <value>The TotalLimitAmount.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TotalLimitAmount", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")>  _
		Public Overridable Property TotalLimitAmount() As Nullable(Of Decimal)
			Get 
				' The column's scale is 0, so an amount such as 1500.75 set here carries digits
				' that column cannot keep.
				Return Me._TotalLimitAmount
			End Get
			Set
				Me._TotalLimitAmount = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the LimitPerDeal.
		''' </summary>
		''' <value>The LimitPerDeal.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="LimitPerDeal", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")>  _
		Public Overridable Property LimitPerDeal() As Nullable(Of Decimal)
			Get 
				' Same column shape as TotalLimitAmount. The class neither compares the two nor
				' rejects negative values.
				Return Me._LimitPerDeal
			End Get
			Set
				Me._LimitPerDeal = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the IsAddlLimit.
		''' </summary>
		''' <value>The IsAddlLimit.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsAddlLimit", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
		Public Overridable Property IsAddlLimit() As Nullable(Of Boolean)
			Get 
				' Returns the three-state value unchanged. Use GetValueOrDefault() to read Nothing
				' as False explicitly.
				Return Me._IsAddlLimit
			End Get
			Set
				Me._IsAddlLimit = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the PassedBy.
		''' </summary>
		''' <value>The PassedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property PassedBy() As Nullable(Of Integer)
			Get 
				' Holds an Integer? and sets nothing else, in particular not PassedOn.
				Return Me._PassedBy
			End Get
			Set
				Me._PassedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the PassedOn.
		''' </summary>
		''' <value>The PassedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property PassedOn() As Nullable(Of Date)
			Get 
				' Returns Nothing until assigned, independently of PassedBy.
				Return Me._PassedOn
			End Get
			Set
				Me._PassedOn = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the CreatedBy.
		''' </summary>
		''' <value>The CreatedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get 
				' The value comes only from the constructor or this setter, never from the class
				' itself.
				Return Me._CreatedBy
			End Get
			Set
				Me._CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the CreatedOn.
		''' </summary>
		''' <value>The CreatedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn() As Nullable(Of Date)
			Get 
				' Holds the assigned Date unchanged, with no time-zone conversion.
				Return Me._CreatedOn
			End Get
			Set
				Me._CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the LastModifiedBy.
		''' </summary>
		''' <value>The LastModifiedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get 
				' Does not change when other properties change. It holds the last value written to
				' it.
				Return Me._LastModifiedBy
			End Get
			Set
				Me._LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the LastModifiedOn.
		''' </summary>
		''' <value>The LastModifiedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn() As Nullable(Of Date)
			Get 
				Return Me._LastModifiedOn
			End Get
			Set
				' Last of the column properties. The class has no further members beyond what
				' AdEntity provides.
				Me._LastModifiedOn = value
			End Set
		End Property

		#End Region
		
	End Class

End Namespace
