' Holds one savings detail product row as ten nullable fields, each exposed through an overridable
' property whose AdDbColumnInfo attribute records the matching column's name, SQL type, size,
' nullability and key role. Values arrive either through the parameterless constructor and then
' the setters, or through the full constructor, which copies each argument straight into its
' field. Nothing here validates or converts values; the attributes carry column metadata for
' whatever code reads them.
Imports System.Data.SqlTypes

Imports System.Data.Common


Namespace Model
Public Class x_SavingDetailProduct

#Region "Private Member Variables"

	''' <summary>
	''' The attribute on this property marks the column as identity, auto-increment, primary key and
	''' read-only, but the field itself accepts any value, including Nothing.
	''' </summary>
	Private _SavingDetailProductId As Int32?
	''' <summary>
	''' The attribute links this value to the AccountId column of b_Account as a foreign key.
	''' </summary>
	Private _AccountId As Int32?
	''' <summary>
	''' This field and the next three map to columns with AllowDbNull False, yet the fields are
	''' nullable, so a value of Nothing is not rejected here.
	''' </summary>
	Private _ProductDate As DateTime?
	Private _Product As Decimal?
	Private _TotalProduct As Decimal?
	Private _InterestRate As Decimal?
	''' <summary>
	''' The four audit fields from here down map to columns that allow nulls.
	''' </summary>
	Private _CreatedBy As Int32?
	Private _CreatedOn As DateTime?
	Private _LastModifiedBy As Int32?
	Private _LastModifiedOn As DateTime?

#End Region

#Region "Constructors"

	''' <summary>
	''' Leaves every field as Nothing, so callers fill values through the property setters.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are matched by position, and several neighbours share a type. Because product and
	''' totalproduct are both Decimal?, passing them in swapped order compiles and silently stores
	''' each value in the other field.
	''' </summary>
	Public Sub New( _
	 ByVal savingdetailproductid As Int32?, _
	 ByVal accountid As Int32?, _
	 ByVal productdate As DateTime?, _
	 ByVal product As Decimal?, _
	 ByVal totalproduct As Decimal?, _
	 ByVal interestrate As Decimal?, _
	 ByVal createdby As Int32?, _
	 ByVal createdon As DateTime?, _
	 ByVal lastmodifiedby As Int32?, _
	 ByVal lastmodifiedon As DateTime? _
	)
		' Each argument is copied as given, with Nothing passed through unchanged.
		Me._SavingDetailProductId = savingdetailproductid
		Me._AccountId = accountid
		Me._ProductDate = productdate
		Me._Product = product
		Me._TotalProduct = totalproduct
		Me._InterestRate = interestrate
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region


#Region "Public Properties"

	''' <summary>
	''' Properties are Overridable, so a subclass can change how any value is read or stored.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SavingDetailProductId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property SavingDetailProductId() As Int32?
		Get
			Return _SavingDetailProductId
		End Get
		Set(ByVal Value As Int32?)
			' The setter accepts any value even though the attribute marks the column read-only.
			_SavingDetailProductId = Value
		End Set
	End Property

	''' <summary>
	''' An unset AccountId stays Nothing, although the column does not allow nulls.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountId() As Int32?
		Get
			Return _AccountId
		End Get
		Set(ByVal Value As Int32?)
			_AccountId = Value
		End Set
	End Property

	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ProductDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property ProductDate() As DateTime?
		Get
			Return _ProductDate
		End Get
		Set(ByVal Value As DateTime?)
			_ProductDate = Value
		End Set
	End Property

	''' <summary>
	''' Maps to a SQL money column, which keeps four decimal places. For example, 12.345678 would be
	''' stored as 12.3457 rather than kept at the Decimal's full precision.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Product", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
	Public Overridable Property Product() As Decimal?
		Get
			Return _Product
		End Get
		Set(ByVal Value As Decimal?)
			_Product = Value
		End Set
	End Property

	''' <summary>
	''' Uses the same money mapping as Product, so the same four-decimal limit applies.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TotalProduct", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
	Public Overridable Property TotalProduct() As Decimal?
		Get
			Return _TotalProduct
		End Get
		Set(ByVal Value As Decimal?)
			_TotalProduct = Value
		End Set
	End Property

	''' <summary>
	''' Maps to numeric with precision 4 and scale 2, so the largest storable magnitude is 99.99.
	''' For example, 5.25 fits, while 100.00 needs five digits and falls outside the column's range.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="numeric")> _
	Public Overridable Property InterestRate() As Decimal?
		Get
			Return _InterestRate
		End Get
		Set(ByVal Value As Decimal?)
			_InterestRate = Value
		End Set
	End Property

	''' <summary>
	''' Audit column that allows nulls, so Nothing here corresponds to a null in the row.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Int32?
		Get
			Return _CreatedBy
		End Get
		Set(ByVal Value As Int32?)
			_CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' SQL datetime starts at the year 1753 and rounds to about 1/300 of a second. A
	''' DateTime.MinValue therefore falls outside its range, and a time read back can differ by a
	''' few milliseconds from the one set.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As DateTime?
		Get
			Return _CreatedOn
		End Get
		Set(ByVal Value As DateTime?)
			_CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' Audit column that allows nulls, using the same int mapping as CreatedBy.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Int32?
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal Value As Int32?)
			_LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' Uses the same datetime range and rounding as CreatedOn.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As DateTime?
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal Value As DateTime?)
			' The value is stored as given, with no check against CreatedOn.
			_LastModifiedOn = Value
		End Set
	End Property

#End Region


End Class
End Namespace
