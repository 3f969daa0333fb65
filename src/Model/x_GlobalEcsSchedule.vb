' Holds one row of the x_GlobalEcsSchedule data as a plain in-memory object derived from AdEntity,
' one nullable backing field per column. Values arrive either through the positional constructor
' or through the property setters, and leave only through the matching getters; nothing in the
' class computes, validates or links values. Each property carries an AdDbColumnInfoAttribute that
' restates its column's name, database type, size, precision, nullability and key or foreign-key
' role. Code that maps this object to the table can read that metadata. No state is shared between
' instances, and no call order is required.
Option Strict On
Option Explicit On

Imports System.Data.SqlTypes

Imports Pelravia.Bank.Model

Namespace Model

	''' <summary>
	''' Every column type is wrapped in Nullable, Status excepted (String already allows Nothing),
	''' so an instance can represent a partly filled row. Columns whose metadata says
	''' AllowDbNull:=False can still hold Nothing here, because the class never checks them.
	''' </summary>
	Public Class x_GlobalEcsSchedule
		Inherits AdEntity

#Region "Constructors"
		''' <summary>
		''' Default Constructor
		''' </summary>
		Public Sub New()
			' The base is constructed explicitly and nothing else runs, so every field starts as
			' Nothing. Callers must set the required columns themselves before the object is used
			' as a full row.
			MyBase.New()
		End Sub

		''' <summary>
		''' Parameterized Constructor.
		''' </summary>
		''' <param name="globalecsscheduleid"></param>
		''' <param name="globalecsmandateid"></param>
		''' <param name="accountid"></param>
		''' <param name="expecteddate"></param>
		''' <param name="totalinstallments"></param>
		''' <param name="currentinstallmentnumber"></param>
		''' <param name="emi"></param>
		''' <param name="expectedbalance"></param>
		''' <param name="interestrate"></param>
		''' <param name="expectedinterestamount"></param>
		''' <param name="status"></param>
		''' <param name="statusdate"></param>
		''' <param name="chequereturnreasonid"></param>
		''' <param name="transactiontype"></param>
		''' <param name="ecsitemsequencenumber"></param>
		''' <param name="createdby"></param>
		''' <param name="createdon"></param>
		''' <param name="lastmodifiedby"></param>
		''' <param name="lastmodifiedon"></param>
		Public Sub New(globalecsscheduleid As Nullable(Of Integer), globalecsmandateid As Nullable(Of Integer), accountid As Nullable(Of Integer), expecteddate As Nullable(Of DateTime), totalinstallments As Nullable(Of Integer), currentinstallmentnumber As Nullable(Of Integer), emi As Nullable(Of Decimal), expectedbalance As Nullable(Of Decimal), interestrate As Nullable(Of Decimal), expectedinterestamount As Nullable(Of Decimal), status As String, statusdate As Nullable(Of DateTime), chequereturnreasonid As Nullable(Of Integer), transactiontype As Nullable(Of Integer), ecsitemsequencenumber As Nullable(Of Long), createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime))
			' The fields are written directly rather than through the Overridable properties. A
			' subclass that overrides a setter therefore does not see the constructor's values
			' pass through its override; only later property assignments do.
			Me._GlobalEcsScheduleId = globalecsscheduleid
			Me._GlobalEcsMandateId = globalecsmandateid
			Me._AccountId = accountid
			Me._ExpectedDate = expecteddate
			Me._TotalInstallments = totalinstallments
			Me._CurrentInstallmentNumber = currentinstallmentnumber
			Me._EMI = emi
			Me._ExpectedBalance = expectedbalance
			Me._InterestRate = interestrate
			Me._ExpectedInterestAmount = expectedinterestamount
			' The arguments are positional, and most neighbouring ones share the type Nullable(Of
			' Integer), for example globalecsmandateid, accountid and totalinstallments. Passing
			' them in the wrong order still compiles and silently stores values in the wrong
			' columns.
			Me._Status = status
			Me._StatusDate = statusdate
			Me._ChequeReturnReasonId = chequereturnreasonid
			Me._TransactionType = transactiontype
			' A Nullable(Of Long) is required here because the column is bigint. An Integer field
			' would cap the value at 2,147,483,647.
			Me._EcsItemSequenceNumber = ecsitemsequencenumber
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			' The audit fields are copied exactly like the rest: whatever the caller passes,
			' including Nothing, is what the object holds. The class never stamps a user or a time
			' of its own.
			Me._LastModifiedOn = lastmodifiedon
		End Sub

#End Region

#Region "Variable Declarations for properties"
		''' <summary>
		''' Each backing field has the same name as its property with a leading underscore. The
		''' declaration order follows the constructor's parameter order, which keeps the assignments
		''' above easy to check against it.
		''' </summary>
		Private _GlobalEcsScheduleId As Nullable(Of Integer)
		Private _GlobalEcsMandateId As Nullable(Of Integer)
		Private _AccountId As Nullable(Of Integer)
		Private _ExpectedDate As Nullable(Of DateTime)
		Private _TotalInstallments As Nullable(Of Integer)
		Private _CurrentInstallmentNumber As Nullable(Of Integer)
		Private _EMI As Nullable(Of Decimal)
		Private _ExpectedBalance As Nullable(Of Decimal)
		Private _InterestRate As Nullable(Of Decimal)
		Private _ExpectedInterestAmount As Nullable(Of Decimal)
		''' <summary>
		''' This is the only reference-typed field. An unset Status is Nothing rather than an empty
		''' string, so callers comparing it should expect Nothing.
		''' </summary>
		Private _Status As String
		Private _StatusDate As Nullable(Of DateTime)
		Private _ChequeReturnReasonId As Nullable(Of Integer)
		Private _TransactionType As Nullable(Of Integer)
		Private _EcsItemSequenceNumber As Nullable(Of Long)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Public Properties"

		''' <summary>
		''' The metadata marks this column as identity, auto-increment, primary key and read-only,
		''' so the database supplies the value. The property is still publicly settable and
		''' nullable, so a newly built object carries Nothing here until a saved key is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="GlobalEcsScheduleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property GlobalEcsScheduleId() As Nullable(Of Integer)
			Get
				' The getter returns the stored key unchanged; for an unsaved instance that is
				' Nothing rather than zero.
				Return Me._GlobalEcsScheduleId
			End Get
			Set(value As Nullable(Of Integer))
				Me._GlobalEcsScheduleId = value
			End Set
		End Property

		''' <summary>
		''' This is the only property whose metadata declares a foreign key, pointing at
		''' GlobalEcsMandateId in x_GlobalEcsMandate. Because AllowDbNull is False, a row as
		''' described cannot exist without its mandate id, even though this property accepts
		''' Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="GlobalEcsMandateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="GlobalEcsMandateId", FkTableName:="x_GlobalEcsMandate", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property GlobalEcsMandateId() As Nullable(Of Integer)
			Get
				Return Me._GlobalEcsMandateId
			End Get
			Set(value As Nullable(Of Integer))
				Me._GlobalEcsMandateId = value
			End Set
		End Property

		''' <summary>
		''' Unlike GlobalEcsMandateId, this id is described with IsForeignKey:=False and
		''' AllowDbNull:=True. The metadata therefore declares no link to another table and allows
		''' an empty value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property AccountId() As Nullable(Of Integer)
			Get
				Return Me._AccountId
			End Get
			Set(value As Nullable(Of Integer))
				Me._AccountId = value
			End Set
		End Property

		''' <summary>
		''' The column is described as SQL Server datetime, with precision 23 and scale 3 (23
		''' characters in yyyy-mm-dd hh:mm:ss.fff). That type keeps milliseconds only in steps of
		''' about 3 ms and starts in 1753. A DateTime with finer ticks, or DateTime.MinValue, cannot
		''' round-trip through it exactly.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ExpectedDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property ExpectedDate() As Nullable(Of DateTime)
			Get
				Return Me._ExpectedDate
			End Get
			Set(value As Nullable(Of DateTime))
				Me._ExpectedDate = value
			End Set
		End Property

		''' <summary>
		''' The metadata declares this column as not nullable, while CurrentInstallmentNumber beside
		''' it may be null. The setter stores any Integer, including zero or negatives.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TotalInstallments", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property TotalInstallments() As Nullable(Of Integer)
			Get
				Return Me._TotalInstallments
			End Get
			Set(value As Nullable(Of Integer))
				Me._TotalInstallments = value
			End Set
		End Property

		''' <summary>
		''' The setter stores the number as given and does not compare it with TotalInstallments;
		''' for example, 13 against a total of 12 is held without complaint.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrentInstallmentNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property CurrentInstallmentNumber() As Nullable(Of Integer)
			Get
				Return Me._CurrentInstallmentNumber
			End Get
			Set(value As Nullable(Of Integer))
				Me._CurrentInstallmentNumber = value
			End Set
		End Property

		''' <summary>
		''' The column is SQL Server money: 8 bytes, precision 19, with four fixed decimal places. A
		''' Decimal holds more places than that, so an amount such as 1234.56789 keeps all five
		''' digits in this object, while the column as described keeps four.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="EMI", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")>
		Public Overridable Property EMI() As Nullable(Of Decimal)
			Get
				Return Me._EMI
			End Get
			Set(value As Nullable(Of Decimal))
				Me._EMI = value
			End Set
		End Property

		''' <summary>
		''' This property has the same money description as EMI and is also not nullable in the
		''' metadata. No relation between this balance, EMI and the interest fields is computed or
		''' enforced in this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ExpectedBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")>
		Public Overridable Property ExpectedBalance() As Nullable(Of Decimal)
			Get
				Return Me._ExpectedBalance
			End Get
			Set(value As Nullable(Of Decimal))
				Me._ExpectedBalance = value
			End Set
		End Property

		''' <summary>
		''' This is the only money-like property described as numeric rather than money: precision
		''' 18, scale 0, size 17. A scale of 0 describes a column without fractional digits, while
		''' the Decimal held here can carry them, for example 8.5.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="numeric")>
		Public Overridable Property InterestRate() As Nullable(Of Decimal)
			Get
				Return Me._InterestRate
			End Get
			Set(value As Nullable(Of Decimal))
				Me._InterestRate = value
			End Set
		End Property

		''' <summary>
		''' Unlike EMI and ExpectedBalance, this money column is described as nullable, so Nothing
		''' here is a valid stored state and not merely an unset one.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ExpectedInterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")>
		Public Overridable Property ExpectedInterestAmount() As Nullable(Of Decimal)
			Get
				Return Me._ExpectedInterestAmount
			End Get
			Set(value As Nullable(Of Decimal))
				Me._ExpectedInterestAmount = value
			End Set
		End Property

		''' <summary>
		''' Described as char with size 10: a fixed-length column that SQL Server pads with trailing
		''' spaces. A status shorter than 10 characters may therefore come back with spaces
		''' appended. The setter does not limit length, so values longer than 10 characters are held
		''' here unchanged.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:=Nothing, ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="char")>
		Public Overridable Property Status() As String
			Get
				Return Me._Status
			End Get
			Set(value As String)
				' The string is stored by reference, exactly as passed; no trimming or case change
				' takes place.
				Me._Status = value
			End Set
		End Property

		''' <summary>
		''' This property has the same datetime description as ExpectedDate, so the same millisecond
		''' rounding and lower-bound limits apply. Setting Status does not update StatusDate; the
		''' two are independent here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="StatusDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property StatusDate() As Nullable(Of DateTime)
			Get
				Return Me._StatusDate
			End Get
			Set(value As Nullable(Of DateTime))
				Me._StatusDate = value
			End Set
		End Property

		''' <summary>
		''' This is a plain nullable int whose metadata declares no foreign key. Any link from this
		''' id to a reason list is not described by this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ChequeReturnReasonId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property ChequeReturnReasonId() As Nullable(Of Integer)
			Get
				Return Me._ChequeReturnReasonId
			End Get
			Set(value As Nullable(Of Integer))
				Me._ChequeReturnReasonId = value
			End Set
		End Property

		''' <summary>
		''' The transaction type is kept as a raw Integer, not an enumeration, so any Int32 value is
		''' accepted and no set of allowed codes is enforced here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property TransactionType() As Nullable(Of Integer)
			Get
				Return Me._TransactionType
			End Get
			Set(value As Nullable(Of Integer))
				Me._TransactionType = value
			End Set
		End Property

		''' <summary>
		''' Described as bigint, 8 bytes, with precision 19, the digit count of the Int64 maximum
		''' 9,223,372,036,854,775,807.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int64, ColumnDescription:=Nothing, ColumnName:="EcsItemSequenceNumber", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Long), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt64), CoreDbType:="bigint")>
		Public Overridable Property EcsItemSequenceNumber() As Nullable(Of Long)
			Get
				Return Me._EcsItemSequenceNumber
			End Get
			Set(value As Nullable(Of Long))
				Me._EcsItemSequenceNumber = value
			End Set
		End Property

		''' <summary>
		''' The metadata reports no default value for any audit column (HasDefaultValue:=False). An
		''' unset CreatedBy therefore stays Nothing in the object.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set(value As Nullable(Of Integer))
				Me._CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' The metadata gives no default for this audit timestamp, and the class does not fill it
		''' in. If it is left unset, the object carries Nothing for it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(value As Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' This property is stored exactly like CreatedBy; the class keeps no history of earlier
		''' modifiers, only the last value assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(value As Nullable(Of Integer))
				Me._LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Like CreatedOn, this timestamp is the caller's to maintain. Setting other properties
		''' does not refresh it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(value As Nullable(Of DateTime))
				' This is the last plain store; like every setter in this class, it keeps the
				' value as given and raises no change notification.
				Me._LastModifiedOn = value
			End Set
		End Property

#End Region

	End Class

End Namespace
