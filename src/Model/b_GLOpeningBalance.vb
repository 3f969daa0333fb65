' Holds one opening-balance record for a general-ledger account in a financial year as a set of
' nullable values. Each value sits in a private field behind an Overridable property that only
' gets and sets it. Each property carries an AdDbColumnInfoAttribute that describes the matching
' database column: its name, DbType, size, nullability, key and foreign-key links. All state lives
' in the fields, so a caller may fill them through the nine-argument constructor or set properties
' one at a time after the empty constructor, and no order of calls is needed.
Namespace Model
	Public Class b_GLOpeningBalance
		''' <summary>
		''' Every field is Nullable, so Nothing can be stored even where the column's attribute says
		''' AllowDbNull:=False; the class checks nothing, so any such rule must be kept by the code
		''' that reads or writes rows.
		''' </summary>
		Private _GLOpeningBalanceId As Nullable(Of Integer)
		Private _OpeningBalanceDate As Nullable(Of DateTime)
		Private _FinancialYearId As Nullable(Of Integer)
		Private _AccountHeadId As Nullable(Of Integer)
		Private _OpeningBalance As Nullable(Of Decimal)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

		''' <summary>
		''' Leaves all nine fields as Nothing, for callers that set the properties afterwards.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are copied to the fields in declaration order, and five of them share the
		''' Nullable(Of Integer) type, so swapped arguments still compile; for example New(Nothing,
		''' someDate, 3, 12, 1500D, 7, Nothing, Nothing, Nothing) gives FinancialYearId 3,
		''' AccountHeadId 12, OpeningBalance 1500 and CreatedBy 7.
		''' </summary>
		Public Sub New(glopeningbalanceid As Nullable(Of Integer), openingbalancedate As Nullable(Of DateTime), financialyearid As Nullable(Of Integer), accountheadid As Nullable(Of Integer), openingbalance As Nullable(Of Decimal), createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime))
			Me._GLOpeningBalanceId = glopeningbalanceid
			Me._OpeningBalanceDate = openingbalancedate
			Me._FinancialYearId = financialyearid
			Me._AccountHeadId = accountheadid
			Me._OpeningBalance = openingbalance
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
		''' <summary>
		''' Marked as an identity, auto-increment, read-only primary key, so the value is meant to
		''' come from the database, and a record not yet stored would normally leave it Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GLOpeningBalanceId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property GLOpeningBalanceId() As Nullable(Of Integer)
			Get
				Return _GLOpeningBalanceId
			End Get
			Set(value As Nullable(Of Integer))
				_GLOpeningBalanceId = value
			End Set
		End Property
		''' <summary>
		''' Mapped to a SQL Server datetime column, which keeps time only to about three
		''' milliseconds, so a DateTime with finer ticks may not come back unchanged after a round
		''' trip.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="OpeningBalanceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property OpeningBalanceDate() As Nullable(Of DateTime)
			Get
				Return _OpeningBalanceDate
			End Get
			Set(value As Nullable(Of DateTime))
				_OpeningBalanceDate = value
			End Set
		End Property
		''' <summary>
		''' Declared as a foreign key to FinancialYearId in b_FinancialYear and not nullable at the
		''' column, so a stored row needs an existing year id here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="FinancialYearId", FkTableName:="b_FinancialYear", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property FinancialYearId() As Nullable(Of Integer)
			Get
				Return _FinancialYearId
			End Get
			Set(value As Nullable(Of Integer))
				_FinancialYearId = value
			End Set
		End Property
		''' <summary>
		''' Declared as a foreign key to AccountHeadId in g_AccountHead; together with
		''' FinancialYearId it ties the balance to one account head for one year.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountHeadId() As Nullable(Of Integer)
			Get
				Return _AccountHeadId
			End Get
			Set(value As Nullable(Of Integer))
				_AccountHeadId = value
			End Set
		End Property
		''' <summary>
		''' Mapped to a money column, which SQL Server stores with four decimal places, while
		''' Decimal can carry more digits than that.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property OpeningBalance() As Nullable(Of Decimal)
			Get
				Return _OpeningBalance
			End Get
			Set(value As Nullable(Of Decimal))
				_OpeningBalance = value
			End Set
		End Property
		''' <summary>
		''' CreatedBy and the three audit columns after it are the only columns marked
		''' AllowDbNull:=True, so only for these does Nothing match what the column accepts.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property
		''' <summary>
		''' Nothing in this class fills in the creation time; it holds whatever the caller or loader
		''' assigns.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
		''' <summary>
		''' Like CreatedBy, this holds an integer and declares no foreign-key link in its attribute.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property
		''' <summary>
		''' Every setter only stores its value, so LastModifiedOn is not updated when another
		''' property changes and must be set by the caller.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
	End Class
End Namespace
