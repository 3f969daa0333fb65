' Holds one row of the re_Balance table as ten nullable properties, one per column, each tagged
' with an attribute that records the column's name, database type, size, nullability and key
' details. A caller can build an empty instance and set properties one at a time, or pass every
' column value at once to the overloaded constructor, which copies them straight into the
' properties. The class does no validation and no database work of its own. Its state is just
' these ten values. Nothing ties the properties to each other, so they can be set in any order.
Imports AdDataAccessComponent.CodeCreator.Attributes
Imports AdDataAccessComponent.DataAccessLayer

Namespace Model
''' <summary> 
''' This Class maps the table re_Balance in the database.
''' </summary> 
	Public Class re_Balance

#Region "Constructors"

        ''' <summary> 
        ''' Default Constructor.
        ''' </summary> 
		Public Sub New()

		End Sub

        ''' <summary> 
        ''' Overloaded constructor. The params passed matches the table columns in the database.
        ''' </summary> 
		Public Sub New(ByVal balanceid As System.Nullable(Of Integer), accountid As System.Nullable(Of Integer), reconciliationdate As System.Nullable(Of DateTime), ourledgeramount As System.Nullable(Of Decimal), theirledgeramount As System.Nullable(Of Decimal), _
		 isopening As System.Nullable(Of Boolean), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime) _
		)
			' The constructor writes to the hidden backing fields of the auto-implemented
			' properties, not to the properties themselves. Visual Basic is not case-sensitive, so
			' inside this constructor the name BalanceId resolves to the parameter balanceid, and
			' BalanceId = balanceid would just assign the parameter to itself. Writing to the
			' field also skips the property setter, so a derived class that overrides a setter
			' does not see these initial values pass through it.
			_BalanceId = balanceid
			' The attribute marks AccountId as a non-null foreign key to AccountId in re_Account.
			' The constructor still accepts Nothing here without complaint, so an incomplete
			' object can be built and a null only surfaces when the row is written.
			_AccountId = accountid
			' ReconciliationDate is also non-null in the column metadata. It is stored exactly as
			' passed, including any time-of-day part, and nothing here truncates it to a date.
			_ReconciliationDate = reconciliationdate
			' Both ledger amounts map to money columns that allow null. Nothing is therefore a
			' legitimate value, distinct from zero: a balance with OurLedgerAmount = Nothing and
			' TheirLedgerAmount = 0 is not two equal amounts.
			_OurLedgerAmount = ourledgeramount
			' No relationship between the two amounts is enforced here. Any difference between
			' them, for example 100.00 against 98.50, is kept as given, and comparing them is left
			' to the code that uses this object.
			_TheirLedgerAmount = theirledgeramount
			' IsOpening is a nullable bit, so it has three states: True, False and Nothing. Code
			' that tests it with If balance.IsOpening must allow for Nothing as well as False.
			_IsOpening = isopening
			' The audit columns are taken as plain arguments and are not filled in automatically.
			' A caller who passes Nothing for CreatedBy gets Nothing stored, not a default user.
			_CreatedBy = createdby
			' CreatedOn is copied as given. This constructor never reads the clock, so a new
			' record needs its timestamp supplied by the caller.
			_CreatedOn = createdon
			' LastModifiedBy, like CreatedBy, is an Integer rather than a link described in the
			' metadata, because its attribute sets IsForeignKey to False.
			_LastModifiedBy = lastmodifiedby
			' LastModifiedOn is the last assignment. After the constructor returns, all ten
			' properties hold exactly the arguments in parameter order, and no value is derived
			' from another.
			_LastModifiedOn = lastmodifiedon

		End Sub

#End Region

#Region "Public Properties"

        ''' <summary> 
        ''' Maps to column BalanceId of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BalanceId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
			DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property BalanceId As System.Nullable(Of Integer)

        ''' <summary> 
        ''' Maps to column AccountId of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="re_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountId As System.Nullable(Of Integer)

        ''' <summary> 
        ''' Maps to column ReconciliationDate of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ReconciliationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property ReconciliationDate As System.Nullable(Of DateTime)

        ''' <summary> 
        ''' Maps to column OurLedgerAmount of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="OurLedgerAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property OurLedgerAmount As System.Nullable(Of Decimal)

        ''' <summary> 
        ''' Maps to column TheirLedgerAmount of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TheirLedgerAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property TheirLedgerAmount As System.Nullable(Of Decimal)

        ''' <summary> 
        ''' Maps to column IsOpening of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsOpening", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property IsOpening As System.Nullable(Of Boolean)

        ''' <summary> 
        ''' Maps to column CreatedBy of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy As System.Nullable(Of Integer)

        ''' <summary> 
        ''' Maps to column CreatedOn of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn As System.Nullable(Of DateTime)

        ''' <summary> 
        ''' Maps to column LastModifiedBy of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)

        ''' <summary> 
        ''' Maps to column LastModifiedOn of table re_Balance
        ''' </summary> 
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)

#End Region

	End Class
End Namespace
