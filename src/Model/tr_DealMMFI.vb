' Holds one row of values for a table keyed by DealMMFIId and linked to tr_Deal through DealId, as
' an in-memory entity derived from AdEntity. Each of its 28 backing fields is exposed through an
' Overridable pass-through property. Each property carries an AdDbColumnInfoAttribute that records
' the column name, DbType, provider SqlType, size, nullability and key or foreign-key flags.
' Values enter either through the 28-argument constructor, which writes the fields directly, or
' through the setters after the parameterless constructor; neither path validates or converts
' anything. Value-type fields are Nullable so a missing column value is held as Nothing rather
' than as zero or a default date.
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent


Namespace Model
	
	Public Class tr_DealMMFI
		Inherits AdEntity
			
		
		#Region "Member Variables"
		
			''' <summary>
			''' Backing stores, declared in the same order as the full constructor's parameters. A
			''' Nullable field with HasValue False stands for an absent value, and the two String
			''' fields use Nothing for the same purpose.
			''' </summary>
			Private _DealMMFIId As System.Nullable(Of Integer)
			Private _DealId As System.Nullable(Of Integer)
			Private _AccountId As System.Nullable(Of Integer)
			Private _DepositAmt As System.Nullable(Of Decimal)
			Private _ReceiptNo As String
			Private _IntByMethod As System.Nullable(Of Integer)
			Private _IntReceivableMode As System.Nullable(Of Integer)
			Private _MaturityDate As System.Nullable(Of DateTime)
			Private _MaturityAmount As System.Nullable(Of Decimal)
			Private _IntReceivable As System.Nullable(Of Decimal)
			Private _IntReceivedOn As System.Nullable(Of DateTime)
			Private _PeriodType As System.Nullable(Of Integer)
			Private _Period As System.Nullable(Of Integer)
			Private _IntRate As System.Nullable(Of Decimal)
			Private _CurrencyId As System.Nullable(Of Integer)
			Private _RateType As System.Nullable(Of Integer)
			Private _IntStartDate As System.Nullable(Of DateTime)
			Private _IsRollOver As System.Nullable(Of Boolean)
			Private _BrokerId As System.Nullable(Of Integer)
			Private _Remarks As String
			Private _CreatedBy As System.Nullable(Of Integer)
			Private _CreatedOn As System.Nullable(Of DateTime)
			Private _LastModifiedBy As System.Nullable(Of Integer)
			Private _LastModifiedOn As System.Nullable(Of DateTime)
			Private _SourceOfDealId As System.Nullable(Of Integer)
			Private _BrokerAmount As System.Nullable(Of Decimal)
			Private _InvestmentAccountId As System.Nullable(Of Integer)
			Private _IsBroken As System.Nullable(Of Boolean)
		#End Region 
		
		#Region "Constructors"
		
			''' <summary>
			''' Leaves every field Nothing, so each Nullable reports HasValue False until a setter
			''' assigns it; use this when filling the object property by property.
			''' </summary>
			Public Sub New()
			End Sub
			
			''' <summary>
			''' Takes one argument per field in declaration order and copies each straight into its
			''' backing field. Many neighbouring parameters share a type, such as PeriodType and
			''' Period or CreatedBy and LastModifiedBy, so swapping two arguments still compiles;
			''' named arguments such as period:= guard against that.
			''' </summary>
			Public Sub New(ByVal dealmmfiid As System.Nullable(Of Integer), ByVal dealid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal depositamt As System.Nullable(Of Decimal), ByVal receiptno As String, ByVal intbymethod As System.Nullable(Of Integer), ByVal intreceivablemode As System.Nullable(Of Integer), ByVal maturitydate As System.Nullable(Of DateTime), ByVal maturityamount As System.Nullable(Of Decimal), ByVal intreceivable As System.Nullable(Of Decimal), ByVal intreceivedon As System.Nullable(Of DateTime), ByVal periodtype As System.Nullable(Of Integer), ByVal period As System.Nullable(Of Integer), ByVal intrate As System.Nullable(Of Decimal), ByVal currencyid As System.Nullable(Of Integer), ByVal ratetype As System.Nullable(Of Integer), ByVal intstartdate As System.Nullable(Of DateTime), ByVal isrollover As System.Nullable(Of Boolean), ByVal brokerid As System.Nullable(Of Integer), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal sourceofdealid As System.Nullable(Of Integer), ByVal brokeramount As System.Nullable(Of Decimal), ByVal investmentaccountid As System.Nullable(Of Integer), ByVal isbroken As System.Nullable(Of Boolean))
				
					' Fields are assigned directly rather than through the Overridable properties,
					' so a derived class that overrides a setter does not see these values pass
					' through its override.
					Me._DealMMFIId = dealmmfiid
					Me._DealId = dealid
					Me._AccountId = accountid
					Me._DepositAmt = depositamt
					Me._ReceiptNo = receiptno
					Me._IntByMethod = intbymethod
					Me._IntReceivableMode = intreceivablemode
					Me._MaturityDate = maturitydate
					Me._MaturityAmount = maturityamount
					Me._IntReceivable = intreceivable
					Me._IntReceivedOn = intreceivedon
					Me._PeriodType = periodtype
					Me._Period = period
					Me._IntRate = intrate
					Me._CurrencyId = currencyid
					Me._RateType = ratetype
					Me._IntStartDate = intstartdate
					Me._IsRollOver = isrollover
					Me._BrokerId = brokerid
					' Remarks is a String, so Nothing and an empty string stay distinct here;
					' nothing is trimmed or defaulted.
					Me._Remarks = remarks
					Me._CreatedBy = createdby
					Me._CreatedOn = createdon
					Me._LastModifiedBy = lastmodifiedby
					Me._LastModifiedOn = lastmodifiedon
					Me._SourceOfDealId = sourceofdealid
					Me._BrokerAmount = brokeramount
					Me._InvestmentAccountId = investmentaccountid
					Me._IsBroken = isbroken
			End Sub
			
		#End Region
		
		#Region "Public Properties"
			
			''' <summary>
			''' The metadata marks DealMMFIId as the primary key and as an identity,
			''' auto-incrementing, read-only column that does not allow null. After the
			''' parameterless constructor it is Nothing until assigned.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealMMFIId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property DealMMFIId() As System.Nullable(Of Integer)
				Get
					' Returns the Nullable as stored; reading .Value when HasValue is False throws
					' InvalidOperationException, so callers check HasValue or use
					' GetValueOrDefault first.
					Return _DealMMFIId
				End Get
				Set
					' Like every setter in this class, this stores the value unchanged, with no
					' validation, range check or change notification.
					_DealMMFIId = value
				End Set
			End Property
			
			''' <summary>
			''' The metadata records this as a foreign key to the DealId column of tr_Deal and as
			''' not nullable, while the property type still lets Nothing be held in memory.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DealId", FkTableName:="tr_Deal", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property DealId() As System.Nullable(Of Integer)
				Get
					Return _DealId
				End Get
				Set
					_DealId = value
				End Set
			End Property
			
			''' <summary>
			''' A nullable int column with no foreign-key flag in its metadata. Nothing and zero are
			''' different states, so code that treats a missing value as 0 must convert explicitly,
			''' for example with GetValueOrDefault().
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property AccountId() As System.Nullable(Of Integer)
				Get
					Return _AccountId
				End Get
				Set
					_AccountId = value
				End Set
			End Property
			
			''' <summary>
			''' The metadata maps this to SQL decimal with precision 18, so at most 18 significant
			''' digits fit the column. The in-memory Decimal can hold about 28, and this class does
			''' not reject such a value.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="DepositAmt", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=Nothing, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
			Public Overridable Property DepositAmt() As System.Nullable(Of Decimal)
				Get
					Return _DepositAmt
				End Get
				Set
					_DepositAmt = value
				End Set
			End Property
			
			''' <summary>
			''' The metadata records an nvarchar column of size 128. The setter does not check
			''' length, so a 200-character string is held here unchanged.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ReceiptNo", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="nvarchar")> _
			Public Overridable Property ReceiptNo() As String
				Get
					Return _ReceiptNo
				End Get
				Set
					_ReceiptNo = value
				End Set
			End Property
			
			''' <summary>
			''' Stored as a bare Integer code; nothing in this class maps it to named choices or
			''' limits its range, so any Int32 value or Nothing is accepted.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="IntByMethod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property IntByMethod() As System.Nullable(Of Integer)
				Get
					Return _IntByMethod
				End Get
				Set
					_IntByMethod = value
				End Set
			End Property
			
			''' <summary>
			''' Same shape as IntByMethod: a nullable int code with no enumeration or range check
			''' here.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="IntReceivableMode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property IntReceivableMode() As System.Nullable(Of Integer)
				Get
					Return _IntReceivableMode
				End Get
				Set
					_IntReceivableMode = value
				End Set
			End Property
			
			''' <summary>
			''' Mapped to SQL datetime, whose range and precision are narrower than .NET DateTime.
			''' Stored times are rounded to .000, .003 or .007 seconds, so 12:00:00.001 comes back
			''' as 12:00:00.000, and DateTime.MinValue cannot be stored at all.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property MaturityDate() As System.Nullable(Of DateTime)
				Get
					Return _MaturityDate
				End Get
				Set
					_MaturityDate = value
				End Set
			End Property
			
			''' <summary>
			''' A decimal column of precision 18 in the metadata, like DepositAmt. This class does
			''' not compute it from DepositAmt, IntRate or Period, so keeping it consistent with
			''' them is up to the caller.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MaturityAmount", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=Nothing, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
			Public Overridable Property MaturityAmount() As System.Nullable(Of Decimal)
				Get
					Return _MaturityAmount
				End Get
				Set
					_MaturityAmount = value
				End Set
			End Property
			
			''' <summary>
			''' Held independently of the other amounts; nothing here derives it or checks it
			''' against IntRate, MaturityAmount or IntReceivedOn.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="IntReceivable", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=Nothing, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="decimal")> _
			Public Overridable Property IntReceivable() As System.Nullable(Of Decimal)
				Get
					Return _IntReceivable
				End Get
				Set
					_IntReceivable = value
				End Set
			End Property
			
			''' <summary>
			''' HasValue False is the only in-memory way to say that no date is recorded. The
			''' DateTime default is itself a valid date and, as DateTime.MinValue, lies outside what
			''' SQL datetime can store.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="IntReceivedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property IntReceivedOn() As System.Nullable(Of DateTime)
				Get
					Return _IntReceivedOn
				End Get
				Set
					_IntReceivedOn = value
				End Set
			End Property
			
			''' <summary>
			''' An Integer code read together with Period, but the class does not tie the two
			''' together, so a Period with no PeriodType, or the reverse, is accepted.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PeriodType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property PeriodType() As System.Nullable(Of Integer)
				Get
					Return _PeriodType
				End Get
				Set
					_PeriodType = value
				End Set
			End Property
			
			''' <summary>
			''' A plain count with no sign or range check; zero and negative values are stored as
			''' given.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Period", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property Period() As System.Nullable(Of Integer)
				Get
					Return _Period
				End Get
				Set
					_Period = value
				End Set
			End Property
			
			''' <summary>
			''' Mapped to SQL money (SqlMoney, precision 19), which keeps four decimal places, so a
			''' rate set to 7.12345 here cannot be stored with all five fractional digits. The
			''' Decimal in memory keeps whatever was assigned.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="IntRate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
			Public Overridable Property IntRate() As System.Nullable(Of Decimal)
				Get
					Return _IntRate
				End Get
				Set
					_IntRate = value
				End Set
			End Property
			
			''' <summary>
			''' A nullable int with no foreign-key flag in its metadata, so no related table is
			''' named for it here.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property CurrencyId() As System.Nullable(Of Integer)
				Get
					Return _CurrencyId
				End Get
				Set
					_CurrencyId = value
				End Set
			End Property
			
			''' <summary>
			''' Another bare Integer code. Nothing in this class ties a RateType value to the
			''' presence or size of IntRate.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RateType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property RateType() As System.Nullable(Of Integer)
				Get
					Return _RateType
				End Get
				Set
					_RateType = value
				End Set
			End Property
			
			''' <summary>
			''' Same datetime mapping as MaturityDate. The class does not check that IntStartDate
			''' falls before MaturityDate, so an inverted pair is accepted.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="IntStartDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property IntStartDate() As System.Nullable(Of DateTime)
				Get
					Return _IntStartDate
				End Get
				Set
					_IntStartDate = value
				End Set
			End Property
			
			''' <summary>
			''' Nullable(Of Boolean) over a bit column gives three states: True, False and Nothing.
			''' A test such as If x.IsRollOver Then treats Nothing as False, so code that must tell
			''' unset from False has to check HasValue.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsRollOver", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
			Public Overridable Property IsRollOver() As System.Nullable(Of Boolean)
				Get
					Return _IsRollOver
				End Get
				Set
					_IsRollOver = value
				End Set
			End Property
			
			''' <summary>
			''' A nullable int without a foreign-key flag. Setting it to Nothing does not clear or
			''' check BrokerAmount.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BrokerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property BrokerId() As System.Nullable(Of Integer)
				Get
					Return _BrokerId
				End Get
				Set
					_BrokerId = value
				End Set
			End Property
			
			''' <summary>
			''' Same nvarchar 128 metadata as ReceiptNo, with no length check in the setter.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="nvarchar")> _
			Public Overridable Property Remarks() As String
				Get
					Return _Remarks
				End Get
				Set
					_Remarks = value
				End Set
			End Property
			
			''' <summary>
			''' Nothing in this class fills this in or stamps CreatedOn, so both stay Nothing unless
			''' the caller assigns them.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
				Get
					Return _CreatedBy
				End Get
				Set
					_CreatedBy = value
				End Set
			End Property
			
			''' <summary>
			''' SQL datetime keeps no time zone or DateTime.Kind, so a Local and a Utc value with
			''' the same clock reading store identically; callers must keep to one convention.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
				Get
					Return _CreatedOn
				End Get
				Set
					_CreatedOn = value
				End Set
			End Property
			
			''' <summary>
			''' Not updated automatically: setting any other property leaves LastModifiedBy and
			''' LastModifiedOn untouched.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
				Get
					Return _LastModifiedBy
				End Get
				Set
					_LastModifiedBy = value
				End Set
			End Property
			
			''' <summary>
			''' Same datetime mapping and rounding as CreatedOn. No ordering against CreatedOn is
			''' enforced, so a value earlier than CreatedOn is accepted.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
				Get
					Return _LastModifiedOn
				End Get
				Set
					_LastModifiedOn = value
				End Set
			End Property
			
			''' <summary>
			''' A nullable int code. Unlike DealId, it has no foreign-key flag in its metadata, so
			''' no related table is recorded for it.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SourceOfDealId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property SourceOfDealId() As System.Nullable(Of Integer)
				Get
					Return _SourceOfDealId
				End Get
				Set
					_SourceOfDealId = value
				End Set
			End Property
			
			''' <summary>
			''' Uses SQL money like IntRate rather than the decimal mapping of DepositAmt, so it
			''' keeps four decimal places in storage, with precision 19 against DepositAmt's 18.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="BrokerAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
			Public Overridable Property BrokerAmount() As System.Nullable(Of Decimal)
				Get
					Return _BrokerAmount
				End Get
				Set
					_BrokerAmount = value
				End Set
			End Property
			
			''' <summary>
			''' Separate from AccountId; both are nullable ints without foreign-key flags. The class
			''' neither requires one of them nor checks that they differ.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InvestmentAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
			Public Overridable Property InvestmentAccountId() As System.Nullable(Of Integer)
				Get
					Return _InvestmentAccountId
				End Get
				Set
					_InvestmentAccountId = value
				End Set
			End Property
			
			''' <summary>
			''' Three-state like IsRollOver. The two flags are independent here, so any combination,
			''' including both True, is accepted.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsBroken", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
			Public Overridable Property IsBroken() As System.Nullable(Of Boolean)
				Get
					Return _IsBroken
				End Get
				Set
					_IsBroken = value
				End Set
			End Property
			
		#End Region
		
	End Class
	
End Namespace
