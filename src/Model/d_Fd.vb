' Holds one deposit record as a plain data object derived from AdEntity, with one private field
' per database column. Each field is exposed through an Overridable property whose getter and
' setter only read and write that field. Values arrive in one of two ways: the parameterless
' constructor followed by property sets, or all 26 values at once through the positional
' constructor. Neither path validates or converts anything. Database rules such as nullability,
' size, identity and foreign-key targets are recorded only in the AdDbColumnInfo attribute on each
' property, and no call order is required beyond setting a value before reading it.
Imports System
Imports System.ComponentModel

Imports Pelravia.Bank.Model

Namespace Model
''' <summary>
''' Every member is Overridable, so a subclass can replace any getter or setter without changing
''' callers that hold a d_Fd reference.
''' </summary>
Public Class d_Fd
	Inherits AdEntity

#Region "Member Variables"
	''' <summary>
	''' Backing store for the key column, which the metadata marks as identity. On a new object it
	''' stays Nothing until something assigns it.
	''' </summary>
	Private _FdId	As Nullable(Of Int32)
	''' <summary>
	''' According to their metadata, both _AccountId and _TransferAccountId refer to AccountId in
	''' b_Account. This one is required by the column; the transfer one may be null.
	''' </summary>
	Private _AccountId	As Nullable(Of Int32)
	''' <summary>
	''' Refers to d_DepositScheme. It is one of the two foreign-key columns here that accept null.
	''' </summary>
	Private _DepositSchemeId	As Nullable(Of Int32)
	''' <summary>
	''' _DepositUnit and _DepositPeriod are plain integers with no foreign key. Both columns are
	''' marked non-nullable, yet both fields start as Nothing.
	''' </summary>
	Private _DepositUnit	As Nullable(Of Int32)
	Private _DepositPeriod	As Nullable(Of Int32)
	''' <summary>
	''' _DepositDate and _MaturityDate map to non-nullable datetime columns. No code in this class
	''' relates one date to the other, so the caller decides their order.
	''' </summary>
	Private _DepositDate	As Nullable(Of DateTime)
	Private _MaturityDate	As Nullable(Of DateTime)
	''' <summary>
	''' Amounts are Decimal in memory, which keeps base-10 values exact: 0.1 plus 0.2 sums to
	''' exactly 0.3 rather than a binary approximation.
	''' </summary>
	Private _DepositAmount	As Nullable(Of Decimal)
	Private _MaturityAmount	As Nullable(Of Decimal)
	''' <summary>
	''' The rate columns are numeric(4,2), so a stored rate has at most two digits on each side of
	''' the point: 12.5 fits, 100 does not.
	''' </summary>
	Private _InterestRate	As Nullable(Of Decimal)
	''' <summary>
	''' A Nullable Boolean has three states: True, False and Nothing. The LienNotation column
	''' accepts null, so all three can be stored.
	''' </summary>
	Private _LienNotation	As Nullable(Of Boolean)
	Private _CertificateNumber	As Nullable(Of Int32)
	''' <summary>
	''' Maps to a money column that the metadata marks as non-nullable.
	''' </summary>
	Private _TDSAmount	As Nullable(Of Decimal)
	''' <summary>
	''' Starts as Nothing in memory even though the column metadata declares a default of 0. A
	''' database default takes effect only when an insert omits the column.
	''' </summary>
	Private _MaturityIntimation	As Nullable(Of Boolean)
	Private _TransferAccountId	As Nullable(Of Int32)
	''' <summary>
	''' Integer code with no foreign key. No values for it are defined in this class.
	''' </summary>
	Private _TransferFreequencyCode	As Nullable(Of Int32)
	Private _ExtraInterestRate	As Nullable(Of Decimal)
	''' <summary>
	''' Audit fields. This class never fills _CreatedBy, _CreatedOn, _LastModifiedby or
	''' _LastModifiedOn itself, and all four columns accept null.
	''' </summary>
	Private _CreatedBy	As Nullable(Of Int32)
	Private _CreatedOn	As Nullable(Of DateTime)
	Private _LastModifiedby	As Nullable(Of Int32)
	Private _LastModifiedOn	As Nullable(Of DateTime)
	''' <summary>
	''' String fields start as Nothing. The column metadata gives this one a size of 30.
	''' </summary>
	Private _BankAccountNumber	As String
	Private _CalculationMethod	As Nullable(Of Int32)
	''' <summary>
	''' Optional date; its column accepts null, unlike the deposit and maturity dates.
	''' </summary>
	Private _GraceDate	As Nullable(Of DateTime)
	Private _PaymentFrequency	As Nullable(Of Int32)
	''' <summary>
	''' Its column metadata gives a size of 20.
	''' </summary>
	Private _TempReceiptNumber	As String
#End Region 'Member Variables

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at its default. Each Nullable has HasValue False and each String is
        ''' Nothing, until the matching property is set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes all 26 column values positionally, in the same order as the fields. Twelve
        ''' parameters share the type Nullable(Of Int32), so swapping accountid and depositschemeid
        ''' still compiles and silently stores each id in the other's field. Named arguments avoid
        ''' that.
        ''' </summary>
        Public Sub New( _
			ByVal fdid As Nullable(Of Int32), _
			ByVal accountid As Nullable(Of Int32), _
			ByVal depositschemeid As Nullable(Of Int32), _
			ByVal depositunit As Nullable(Of Int32), _
			ByVal depositperiod As Nullable(Of Int32), _
			ByVal depositdate As Nullable(Of DateTime), _
			ByVal maturitydate As Nullable(Of DateTime), _
			ByVal depositamount As Nullable(Of Decimal), _
			ByVal maturityamount As Nullable(Of Decimal), _
			ByVal interestrate As Nullable(Of Decimal), _
			ByVal liennotation As Nullable(Of Boolean), _
			ByVal certificatenumber As Nullable(Of Int32), _
			ByVal tdsamount As Nullable(Of Decimal), _
			ByVal maturityintimation As Nullable(Of Boolean), _
			ByVal transferaccountid As Nullable(Of Int32), _
			ByVal transferfreequencycode As Nullable(Of Int32), _
			ByVal extrainterestrate As Nullable(Of Decimal), _
			ByVal createdby As Nullable(Of Int32), _
			ByVal createdon As Nullable(Of DateTime), _
			ByVal lastmodifiedby As Nullable(Of Int32), _
			ByVal lastmodifiedon As Nullable(Of DateTime), _
			ByVal bankaccountnumber As String, _
			ByVal calculationmethod As Nullable(Of Int32), _
			ByVal gracedate As Nullable(Of DateTime), _
			ByVal paymentfrequency As Nullable(Of Int32), _
			ByVal tempreceiptnumber As String)
			' The assignments write the backing fields directly and bypass the Overridable
			' setters. A subclass override of a setter is therefore not run for values passed
			' here.
			Me._FdId = fdid
			Me._AccountId = accountid
			Me._DepositSchemeId = depositschemeid
			Me._DepositUnit = depositunit
			Me._DepositPeriod = depositperiod
			Me._DepositDate = depositdate
			Me._MaturityDate = maturitydate
			Me._DepositAmount = depositamount
			Me._MaturityAmount = maturityamount
			Me._InterestRate = interestrate
			Me._LienNotation = liennotation
			Me._CertificateNumber = certificatenumber
			Me._TDSAmount = tdsamount
			Me._MaturityIntimation = maturityintimation
			Me._TransferAccountId = transferaccountid
			Me._TransferFreequencyCode = transferfreequencycode
			Me._ExtraInterestRate = extrainterestrate
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedby = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._BankAccountNumber = bankaccountnumber
			Me._CalculationMethod = calculationmethod
			Me._GraceDate = gracedate
			Me._PaymentFrequency = paymentfrequency
			Me._TempReceiptNumber = tempreceiptnumber

		End Sub

#End Region 'Constructors

#Region "Public Properties"

		''' <summary>
		''' The metadata marks FdId as primary key, identity, auto-increment, read-only and
		''' non-nullable. The property type still allows Nothing, which is the state of a new object
		''' before any key is assigned.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="FdId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property FdId() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				' The setter does not consult the IsReadOnly flag. Any value, Nothing included, is
				' stored as given.
				Me._FdId = value
			End Set
			Get
				' Callers should test HasValue before reading .Value. Reading .Value on an empty
				' Nullable throws InvalidOperationException.
				Return _FdId
			End Get
		End Property

		''' <summary>
		''' Foreign key to b_Account.AccountId and non-nullable per the metadata, so a record needs
		''' an account value before it is written.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountId() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._AccountId = value
			End Set
			Get
				Return _AccountId
			End Get
		End Property

		''' <summary>
		''' Foreign key to d_DepositScheme.DepositSchemeId with AllowDbNull True, so Nothing is a
		''' valid stored state here.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DepositSchemeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DepositSchemeId", FkTableName:="d_DepositScheme", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DepositSchemeId() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._DepositSchemeId = value
			End Set
			Get
				Return _DepositSchemeId
			End Get
		End Property

		''' <summary>
		''' Plain int column, neither a key nor nullable in its metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DepositUnit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DepositUnit() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._DepositUnit = value
			End Set
			Get
				Return _DepositUnit
			End Get
		End Property

		''' <summary>
		''' Like DepositUnit, a required int with no foreign key. No code in this class combines the
		''' two values.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DepositPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DepositPeriod() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._DepositPeriod = value
			End Set
			Get
				Return _DepositPeriod
			End Get
		End Property

		''' <summary>
		''' Maps to the SQL datetime type, whose range starts in 1753. A DateTime such as
		''' DateTime.MinValue (year 1) lies outside it, while Nothing leaves the value unset in
		''' memory.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DepositDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property DepositDate() As Nullable(Of DateTime)
			Set(ByVal value As Nullable(Of DateTime))
				Me._DepositDate = value
			End Set
			Get
				Return _DepositDate
			End Get
		End Property

		''' <summary>
		''' Same column shape as DepositDate, and required in the database.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property MaturityDate() As Nullable(Of DateTime)
			Set(ByVal value As Nullable(Of DateTime))
				Me._MaturityDate = value
			End Set
			Get
				Return _MaturityDate
			End Get
		End Property

		''' <summary>
		''' SQL money column with precision 19 in the metadata. Money keeps four decimal places,
		''' while Decimal can hold more, so 100.123456 cannot round-trip through this column
		''' unchanged.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="DepositAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property DepositAmount() As Nullable(Of Decimal)
			Set(ByVal value As Nullable(Of Decimal))
				Me._DepositAmount = value
			End Set
			Get
				Return _DepositAmount
			End Get
		End Property

		''' <summary>
		''' Stored independently of DepositAmount and InterestRate. Nothing here derives it from
		''' them, so changing either input leaves this value as it was.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MaturityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property MaturityAmount() As Nullable(Of Decimal)
			Set(ByVal value As Nullable(Of Decimal))
				Me._MaturityAmount = value
			End Set
			Get
				Return _MaturityAmount
			End Get
		End Property

		''' <summary>
		''' The numeric type has precision 4 and scale 2: two digits before the point and two after.
		''' 7.25 fits; 125.00 exceeds the column even though a Decimal holds it.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property InterestRate() As Nullable(Of Decimal)
			Set(ByVal value As Nullable(Of Decimal))
				Me._InterestRate = value
			End Set
			Get
				Return _InterestRate
			End Get
		End Property

		''' <summary>
		''' A bit column that accepts null, so all three Nullable(Of Boolean) states can be stored.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="LienNotation", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property LienNotation() As Nullable(Of Boolean)
			Set(ByVal value As Nullable(Of Boolean))
				Me._LienNotation = value
			End Set
			Get
				Return _LienNotation
			End Get
		End Property

		''' <summary>
		''' Optional int; the metadata marks it with IsUnique False.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CertificateNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CertificateNumber() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._CertificateNumber = value
			End Set
			Get
				Return _CertificateNumber
			End Get
		End Property

		''' <summary>
		''' A non-nullable money column with no declared default, so the record needs an explicit
		''' amount, 0 included, before it is written.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TDSAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property TDSAmount() As Nullable(Of Decimal)
			Set(ByVal value As Nullable(Of Decimal))
				Me._TDSAmount = value
			End Set
			Get
				Return _TDSAmount
			End Get
		End Property

		''' <summary>
		''' The only property here whose metadata has HasDefaultValue True. DefaultValue 0 on a bit
		''' column corresponds to False.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="MaturityIntimation", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property MaturityIntimation() As Nullable(Of Boolean)
			Set(ByVal value As Nullable(Of Boolean))
				Me._MaturityIntimation = value
			End Set
			Get
				Return _MaturityIntimation
			End Get
		End Property

		''' <summary>
		''' A second reference to b_Account.AccountId that, unlike AccountId, may be Nothing.
		''' Nothing in this class stops it from holding the same value as AccountId.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransferAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TransferAccountId() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._TransferAccountId = value
			End Set
			Get
				Return _TransferAccountId
			End Get
		End Property

		''' <summary>
		''' Nullable int with no foreign key in its metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransferFreequencyCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TransferFreequencyCode() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._TransferFreequencyCode = value
			End Set
			Get
				Return _TransferFreequencyCode
			End Get
		End Property

		''' <summary>
		''' Same numeric(4,2) shape as InterestRate, so it is also limited to two digits on each
		''' side of the point. Nothing in this class adds the two rates together.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ExtraInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property ExtraInterestRate() As Nullable(Of Decimal)
			Set(ByVal value As Nullable(Of Decimal))
				Me._ExtraInterestRate = value
			End Set
			Get
				Return _ExtraInterestRate
			End Get
		End Property

		''' <summary>
		''' Audit column that accepts null; this class never fills it.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._CreatedBy = value
			End Set
			Get
				Return _CreatedBy
			End Get
		End Property

		''' <summary>
		''' Nullable datetime audit column with the same 1753 lower bound as the other dates.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Set(ByVal value As Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
			Get
				Return _CreatedOn
			End Get
		End Property

		''' <summary>
		''' Nullable int audit column, paired with LastModifiedOn.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedby", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedby() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._LastModifiedby = value
			End Set
			Get
				Return _LastModifiedby
			End Get
		End Property

		''' <summary>
		''' Nullable datetime audit column; this class never updates it when another property
		''' changes.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Set(ByVal value As Nullable(Of DateTime))
				Me._LastModifiedOn = value
			End Set
			Get
				Return _LastModifiedOn
			End Get
		End Property

		''' <summary>
		''' A varchar column of size 30. A 31-character value exceeds that recorded width, and the
		''' setter neither trims nor checks the length.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BankAccountNumber", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property BankAccountNumber() As String
			Set(ByVal value As String)
				Me._BankAccountNumber = value
			End Set
			Get
				Return _BankAccountNumber
			End Get
		End Property

		''' <summary>
		''' Nullable int with no foreign key. No values for it are defined in this class.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CalculationMethod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CalculationMethod() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._CalculationMethod = value
			End Set
			Get
				Return _CalculationMethod
			End Get
		End Property

		''' <summary>
		''' Nullable datetime. When set, it is subject to the same 1753 lower bound as DepositDate.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="GraceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property GraceDate() As Nullable(Of DateTime)
			Set(ByVal value As Nullable(Of DateTime))
				Me._GraceDate = value
			End Set
			Get
				Return _GraceDate
			End Get
		End Property

		''' <summary>
		''' Nullable int with no foreign key. No code here relates it to TransferFreequencyCode.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PaymentFrequency", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property PaymentFrequency() As Nullable(Of Int32)
			Set(ByVal value As Nullable(Of Int32))
				Me._PaymentFrequency = value
			End Set
			Get
				Return _PaymentFrequency
			End Get
		End Property

		''' <summary>
		''' A varchar column of size 20. As with BankAccountNumber, the length is not checked when
		''' the value is set.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="TempReceiptNumber", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property TempReceiptNumber() As String
			Set(ByVal value As String)
				Me._TempReceiptNumber = value
			End Set
			Get
				Return _TempReceiptNumber
			End Get
		End Property

#End Region 'Public Properties
End Class
End Namespace
