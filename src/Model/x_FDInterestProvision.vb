' Holds one database row describing an interest provision: the account, account head and deposit
' scheme it belongs to, the balance and interest amount, the rate and period, the calculation and
' reporting date ranges, posting flags and audit fields. Each value sits in a private backing
' field behind an Overridable property. Each property carries an AdDbColumnInfoAttribute that
' records the matching column's name, SQL type, size, nullability and key or foreign-key role, so
' the class can be mapped to the table by reading that metadata. An instance is filled either by
' the full constructor, whose parameters follow the property declaration order, or by creating it
' empty and setting properties one by one. No property enforces the column rules its attribute
' states.
Namespace Model
	''' <summary>
	''' Every property is Overridable, so a subclass can intercept reads or writes of any column.
	''' The backing fields are private, though, so a subclass still has to go through the base
	''' property to reach the stored value.
	''' </summary>
	Public Class x_FDInterestProvision
		''' <summary>
		''' Leaves every field at Nothing, including the two String fields. A caller filling the
		''' object property by property therefore starts from a row with no values at all, even for
		''' columns whose attribute says AllowDbNull is False.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Takes all 22 column values in the same order as the properties are declared below. It
		''' writes straight to the backing fields rather than through the properties, so a subclass
		''' that overrides a setter does not see these initial values pass through its override.
		''' </summary>
		Public Sub New(ByVal fdinterestprovisionid As Nullable(Of Int32), ByVal depositschemeid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal balance As Nullable(Of Decimal), ByVal interestamount As Nullable(Of Decimal), ByVal unitcode As Nullable(Of Int32), ByVal period As Nullable(Of Int32), ByVal interestrate As Nullable(Of Decimal), ByVal posttype As String, ByVal dopostinterest As Nullable(Of Boolean), ByVal postedflag As Nullable(Of Boolean), ByVal transfertoaccountid As Nullable(Of Int32), ByVal calculationfromdate As Nullable(Of DateTime), ByVal calculationtodate As Nullable(Of DateTime), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal remarks As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
			' The column attribute marks this key as identity, auto-increment and read-only, but
			' the constructor still stores whatever value it is given, including Nothing. None of
			' the assignments below reads another field, so their order carries no meaning.
			Me._FDInterestProvisionId = fdinterestprovisionid
			Me._DepositSchemeId = depositschemeid
			Me._AccountHeadId = accountheadid
			Me._AccountId = accountid
			Me._Balance = balance
			Me._InterestAmount = interestamount
			Me._UnitCode = unitcode
			Me._Period = period
			Me._InterestRate = interestrate
			Me._PostType = posttype
			Me._DoPostInterest = dopostinterest
			Me._PostedFlag = postedflag
			Me._TransferToAccountId = transfertoaccountid
			Me._CalculationFromDate = calculationfromdate
			Me._CalculationToDate = calculationtodate
			Me._FromDate = fromdate
			Me._ToDate = todate
			Me._Remarks = remarks
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' Primary key of the row. Its attribute marks it as identity, auto-increment and
		''' read-only, which separates it from every other column in the class. It is also the only
		''' one flagged IsPrimaryKey, although its IsKey stays False.
		''' </summary>
		Private _FDInterestProvisionId As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="FDInterestProvisionId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=True,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=True,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property FDInterestProvisionId() As Nullable(Of Int32)
			Get
				' Nullable(Of Int32) is a value type, so the local copy and the returned value are
				' copies. A caller changing what it received cannot alter the stored field. The
				' same holds for every Nullable getter below.
				Dim __val As Nullable(Of Int32) = _FDInterestProvisionId
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' The setter stores any value, Nothing included, with no check against the
				' read-only flag in the attribute and with no change notification. The same holds
				' for every setter in the class.
				_FDInterestProvisionId = value
			End Set
		End Property

		''' <summary>
		''' Foreign key to DepositSchemeId in d_DepositScheme. AllowDbNull is False, so a row
		''' written with Nothing here has no valid column value even though the property type allows
		''' it.
		''' </summary>
		Private _DepositSchemeId As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="DepositSchemeId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=True,FkColumnName:="DepositSchemeId",FkTableName:="d_DepositScheme",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property DepositSchemeId() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _DepositSchemeId
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_DepositSchemeId = value
			End Set
		End Property

		''' <summary>
		''' Foreign key to AccountHeadId in g_AccountHead. Like the scheme id, the column rejects
		''' null, while the Nullable property does not.
		''' </summary>
		Private _AccountHeadId As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="AccountHeadId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=True,FkColumnName:="AccountHeadId",FkTableName:="g_AccountHead",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property AccountHeadId() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _AccountHeadId
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_AccountHeadId = value
			End Set
		End Property

		''' <summary>
		''' Foreign key to AccountId in b_Account and the third non-null foreign key of the row.
		''' TransferToAccountId further down holds another account id but is not marked as a foreign
		''' key.
		''' </summary>
		Private _AccountId As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="AccountId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=True,FkColumnName:="AccountId",FkTableName:="b_Account",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property AccountId() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _AccountId
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_AccountId = value
			End Set
		End Property

		''' <summary>
		''' Mapped to a SQL money column with SqlMoney as the provider type. Money keeps four
		''' decimal places, so a Decimal such as 1500.12345 carries one fractional digit more than
		''' the column can hold. The property itself keeps every digit it is given.
		''' </summary>
		Private _Balance As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal,ColumnDescription:="",ColumnName:="Balance",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Decimal),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money")> _
		Public Overridable Property Balance() As Nullable(Of Decimal)
			Get
				Dim __val As Nullable(Of Decimal) = _Balance
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_Balance = value
			End Set
		End Property

		''' <summary>
		''' Same money mapping as Balance, and also nullable in the database. The class stores the
		''' interest amount as given; nothing here derives it from Balance, InterestRate or Period.
		''' </summary>
		Private _InterestAmount As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal,ColumnDescription:="",ColumnName:="InterestAmount",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Decimal),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money")> _
		Public Overridable Property InterestAmount() As Nullable(Of Decimal)
			Get
				Dim __val As Nullable(Of Decimal) = _InterestAmount
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_InterestAmount = value
			End Set
		End Property

		''' <summary>
		''' A plain nullable int with no foreign-key flag, so the attribute gives no table that this
		''' code must match.
		''' </summary>
		Private _UnitCode As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="UnitCode",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property UnitCode() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _UnitCode
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_UnitCode = value
			End Set
		End Property

		''' <summary>
		''' A nullable int with no unit stated in the attribute. Its relation to the date ranges
		''' below is not computed anywhere in this class.
		''' </summary>
		Private _Period As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="Period",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property Period() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _Period
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_Period = value
			End Set
		End Property

		''' <summary>
		''' Mapped to numeric with precision 4 and scale 2, so the column holds at most two digits
		''' before the point and two after. For example, 7.25 fits, but 100.00 needs five digits and
		''' does not. The Decimal property accepts both.
		''' </summary>
		Private _InterestRate As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal,ColumnDescription:="",ColumnName:="InterestRate",ColumnOrdinal:=0,ColumnSize:=17,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Decimal),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=4,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="numeric")> _
		Public Overridable Property InterestRate() As Nullable(Of Decimal)
			Get
				Dim __val As Nullable(Of Decimal) = _InterestRate
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_InterestRate = value
			End Set
		End Property

		''' <summary>
		''' A char column of size 1 that does not allow null, so the string is expected to be
		''' exactly one character. The property accepts Nothing, an empty string or a longer string
		''' without complaint.
		''' </summary>
		Private _PostType As String
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String],ColumnDescription:="",ColumnName:="PostType",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="char")> _
		Public Overridable Property PostType() As String
			Get
				Dim __val As String = _PostType
				Return __val
			End Get
			Set(ByVal value As String)
				_PostType = value
			End Set
		End Property

		''' <summary>
		''' A bit column that does not allow null. Nullable(Of Boolean) still lets the object hold
		''' Nothing, which has no matching bit value.
		''' </summary>
		Private _DoPostInterest As Nullable(Of Boolean)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Boolean],ColumnDescription:="",ColumnName:="DoPostInterest",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Boolean),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")> _
		Public Overridable Property DoPostInterest() As Nullable(Of Boolean)
			Get
				Dim __val As Nullable(Of Boolean) = _DoPostInterest
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Boolean))
				_DoPostInterest = value
			End Set
		End Property

		''' <summary>
		''' A second non-null bit column, independent of DoPostInterest. Nothing in this class keeps
		''' the two flags consistent with each other or with TransferToAccountId.
		''' </summary>
		Private _PostedFlag As Nullable(Of Boolean)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Boolean],ColumnDescription:="",ColumnName:="PostedFlag",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Boolean),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")> _
		Public Overridable Property PostedFlag() As Nullable(Of Boolean)
			Get
				Dim __val As Nullable(Of Boolean) = _PostedFlag
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Boolean))
				_PostedFlag = value
			End Set
		End Property

		''' <summary>
		''' A nullable int with IsForeignKey False. Unlike AccountId, the attribute names no
		''' referenced table, so mapping code reading only the attribute sees it as an ordinary
		''' number.
		''' </summary>
		Private _TransferToAccountId As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="TransferToAccountId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property TransferToAccountId() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _TransferToAccountId
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_TransferToAccountId = value
			End Set
		End Property

		''' <summary>
		''' The start of the calculation range, a non-null datetime column. The class does not check
		''' that it comes before CalculationToDate; any pair of values is stored as given.
		''' </summary>
		Private _CalculationFromDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CalculationFromDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property CalculationFromDate() As Nullable(Of DateTime)
			Get
				Dim __val As Nullable(Of DateTime) = _CalculationFromDate
				Return __val
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CalculationFromDate = value
			End Set
		End Property

		''' <summary>
		''' The end of the calculation range, paired with CalculationFromDate. Both columns reject
		''' null, so the pair must be set before the row can satisfy its column rules.
		''' </summary>
		Private _CalculationToDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CalculationToDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property CalculationToDate() As Nullable(Of DateTime)
			Get
				Dim __val As Nullable(Of DateTime) = _CalculationToDate
				Return __val
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CalculationToDate = value
			End Set
		End Property

		''' <summary>
		''' The start of a second date range, kept apart from the calculation range. It is also a
		''' non-null datetime. No rule here ties it to CalculationFromDate.
		''' </summary>
		Private _FromDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="FromDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property FromDate() As Nullable(Of DateTime)
			Get
				Dim __val As Nullable(Of DateTime) = _FromDate
				Return __val
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_FromDate = value
			End Set
		End Property

		''' <summary>
		''' The end of the range opened by FromDate. Like the other three range dates, its ordering
		''' against its partner is left to the caller.
		''' </summary>
		Private _ToDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="ToDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property ToDate() As Nullable(Of DateTime)
			Get
				Dim __val As Nullable(Of DateTime) = _ToDate
				Return __val
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_ToDate = value
			End Set
		End Property

		''' <summary>
		''' A varchar column limited to 200 characters. It is the only String property whose column
		''' allows null, and the setter does not truncate longer text.
		''' </summary>
		Private _Remarks As String
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="Remarks",ColumnOrdinal:=0,ColumnSize:=200,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")> _
		Public Overridable Property Remarks() As String
			Get
				Dim __val As String = _Remarks
				Return __val
			End Get
			Set(ByVal value As String)
				_Remarks = value
			End Set
		End Property

		''' <summary>
		''' The audit fields start here. All four of them allow null in the database, unlike the
		''' business columns above, so a row can be stored without them.
		''' </summary>
		Private _CreatedBy As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _CreatedBy
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' The creation timestamp, as a datetime column. The class never fills it on its own, not
		''' even in the parameterless constructor, so it stays Nothing until a caller sets it.
		''' </summary>
		Private _CreatedOn As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Dim __val As Nullable(Of DateTime) = _CreatedOn
				Return __val
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' Like CreatedBy, an int with no foreign-key flag, so the attribute links it to no table.
		''' </summary>
		Private _LastModifiedBy As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Dim __val As Nullable(Of Int32) = _LastModifiedBy
				Return __val
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' The last audit timestamp and the final column of the row. As with CreatedOn, no setter
		''' in this class updates it when another property changes.
		''' </summary>
		Private _LastModifiedOn As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Dim __val As Nullable(Of DateTime) = _LastModifiedOn
				Return __val
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

	End Class

End Namespace
