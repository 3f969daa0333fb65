' Holds one tax-rate band record: an effective date, a chargeable income range, a rate, a computed
' amount and four audit values, all stored as nullable fields so a missing database value can be
' kept as Nothing. There is no logic of its own. Values come in through the ten-argument
' constructor or the property setters and go out through the getters, and the private fields are
' the only state. Each property carries an AdDbColumnInfoAttribute that records the column name,
' database type, size, nullability and key flags next to the value. No setter checks or converts
' its input.
Imports System
Imports AdDataAccessComponent
Namespace Model
	
Public Class s_TaxRates
#Region "Class Member Variables"
	''' <summary>
	''' Backing field for the row key. The attribute on TaxRateId flags that column as identity,
	''' auto-increment, primary key and read-only.
	''' </summary>
	Private _TaxRateId As Nullable(Of Int32)
	''' <summary>
	''' Start date of the band's validity. It stays Nothing until a constructor argument or the
	''' setter supplies it.
	''' </summary>
	Private _withEffectFrom As Nullable(Of DateTime)
	''' <summary>
	''' Lower bound of the income band. The class itself never checks that it is at most
	''' ChargeableIncomeTo.
	''' </summary>
	Private _ChargeableIncomeFrom As Nullable(Of Decimal)
	Private _ChargeableIncomeTo As Nullable(Of Decimal)
	''' <summary>
	''' The rate for the band, kept as Decimal so no floating-point rounding is added in memory.
	''' </summary>
	Private _TaxRate As Nullable(Of Decimal)
	''' <summary>
	''' Only this field and the four audit fields below map to columns that the attributes mark
	''' AllowDbNull:=true.
	''' </summary>
	Private _CalculatedAmount As Nullable(Of Decimal)
	''' <summary>
	''' The audit fields CreatedBy, CreatedOn, LastModifyBy and LastModifiedOn are never filled in
	''' automatically here, so callers set them explicitly.
	''' </summary>
	Private _CreatedBy As Nullable(Of Int32)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifyBy As Nullable(Of Int32)
	Private _LastModifiedOn As Nullable(Of DateTime)
	
#End Region

#Region "Default Constructor"

	''' <summary>
	''' Leaves every field as Nothing, so HasValue is False on each property until it is assigned.
	''' </summary>
	Public Sub New()
		
	End Sub

#End Region

#Region "Parameterized Constructor"

	''' <summary>
	''' Assigns each argument to its field in declaration order. Several neighbouring parameters
	''' share a type (chargeableincomefrom and chargeableincometo, taxrate and calculatedamount are
	''' all Decimal?), so swapped arguments still compile but silently exchange values. For example,
	''' passing 5000 and 0 in that order stores a band whose lower bound exceeds its upper bound.
	''' </summary>
	Public Sub New(ByVal taxrateid As Nullable(Of Int32), ByVal witheffectfrom As Nullable(Of DateTime), ByVal chargeableincomefrom As Nullable(Of Decimal), ByVal chargeableincometo As Nullable(Of Decimal), ByVal taxrate As Nullable(Of Decimal), ByVal calculatedamount As Nullable(Of Decimal), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
		_TaxRateId = taxrateid
		_withEffectFrom = witheffectfrom
		_ChargeableIncomeFrom = chargeableincomefrom
		_ChargeableIncomeTo = chargeableincometo
		_TaxRate = taxrate
		_CalculatedAmount = calculatedamount
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifyBy = lastmodifyby
		_LastModifiedOn = lastmodifiedon
		
	End Sub

#End Region

#Region "Class Public Properties"
	''' <summary>
	''' Column metadata for the key: Int32 with ColumnSize 4, not null, identity and auto-increment,
	''' with SqlInt32 as the provider type.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
	 ColumnName:="TaxRateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, _
	 DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property TaxRateId() As Nullable(Of Int32)
		Get
			Return Me._TaxRateId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Accepts any value, including Nothing; the IsReadOnly flag in the attribute above
			' does not restrict this setter.
			Me._TaxRateId = value
		End Set
	End Property
	''' <summary>
	''' The attribute says the column does not allow null, yet the property is Nullable. An instance
	''' can therefore hold Nothing here that the column itself would not accept.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", _
	 ColumnName:="withEffectFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property withEffectFrom() As Nullable(Of DateTime)
		Get
			Return Me._withEffectFrom
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._withEffectFrom = value
		End Set
	End Property
	''' <summary>
	''' Mapped to a money column with SqlMoney as the provider type, while the in-memory value is a
	''' plain Decimal.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", _
	 ColumnName:="ChargeableIncomeFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property ChargeableIncomeFrom() As Nullable(Of Decimal)
		Get
			Return Me._ChargeableIncomeFrom
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._ChargeableIncomeFrom = value
		End Set
	End Property
	''' <summary>
	''' Same money mapping as ChargeableIncomeFrom. Together the two properties give the band's two
	''' bounds.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", _
	 ColumnName:="ChargeableIncomeTo", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property ChargeableIncomeTo() As Nullable(Of Decimal)
		Get
			Return Me._ChargeableIncomeTo
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._ChargeableIncomeTo = value
		End Set
	End Property
	''' <summary>
	''' Recorded as a decimal column with precision 18, scale 0 and ColumnSize 17, with SqlDecimal
	''' as the provider type, unlike the money columns around it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", _
	 ColumnName:="TaxRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
	Public Overridable Property TaxRate() As Nullable(Of Decimal)
		Get
			Return Me._TaxRate
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._TaxRate = value
		End Set
	End Property
	''' <summary>
	''' A nullable money column, so Nothing here matches the column's own rule. It is not derived
	''' from TaxRate or the income bounds anywhere in this class.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", _
	 ColumnName:="CalculatedAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property CalculatedAmount() As Nullable(Of Decimal)
		Get
			Return Me._CalculatedAmount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._CalculatedAmount = value
		End Set
	End Property
	''' <summary>
	''' Int32 audit column that allows nulls, holding whatever identifier the caller assigns.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
	 ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Int32)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' Nullable datetime column with precision 23 and scale 3. The setter keeps whatever DateTime
	''' it is given.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", _
	 ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._CreatedOn = value
		End Set
	End Property
	''' <summary>
	''' Nullable Int32 audit column, set independently of CreatedBy.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", _
	 ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifyBy() As Nullable(Of Int32)
		Get
			Return Me._LastModifyBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._LastModifyBy = value
		End Set
	End Property
	''' <summary>
	''' Last audit column. Nothing updates it when other properties change, so callers must set it
	''' themselves when they modify a record.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", _
	 ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, _
	 IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, _
	 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, _
	 DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, _
	 FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
	 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._LastModifiedOn = value
		End Set
	End Property

#End Region



End Class
End Namespace
