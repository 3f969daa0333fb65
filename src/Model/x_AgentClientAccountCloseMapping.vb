' Holds the sixteen column values of one database row as an entity deriving from AdEntity, with
' one nullable property and one private backing field per column. Each property carries an
' AdDbColumnInfoAttribute that records its column name, database type, nullability, and key and
' identity flags as metadata readable by reflection. The class itself holds no data-access code.
' Values arrive either through the full constructor, which writes all sixteen backing fields at
' once, or through the parameterless constructor followed by property setters. No setter validates
' or converts its value, so the class keeps no rule beyond what the declared types allow.
Imports System
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. The backing
''' fields stay private, so a derived class reaches stored values only through these properties.
''' </summary>
Public Class x_AgentClientAccountCloseMapping
	Inherits AdEntity
	''' <summary>
	'''AgentClientAccountCloseMappingId int,not null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentClientAccountCloseMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AgentClientAccountCloseMappingId() As System.Nullable(Of Int32)
		Get
			' Returns Nothing for an object built with the parameterless constructor until
			' something assigns it. The attribute marks this column as identity, auto-increment,
			' primary key and read-only.
			Return Me._AgentClientAccountCloseMappingId
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			' The setter is public although the attribute says IsReadOnly:=True; nothing in this
			' class stops a caller from assigning the key.
			Me._AgentClientAccountCloseMappingId = Value 
		End Set
	End Property
	''' <summary>
	''' Backing store for the key; the full constructor writes it directly rather than through the
	''' property.
	''' </summary>
	Private _AgentClientAccountCloseMappingId As System.Nullable(Of Int32)

	''' <summary>
	'''AgentClientId int,not null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AgentClientId() As System.Nullable(Of Int32)
		Get
			' The attribute declares AllowDbNull:=False, but the Nullable(Of Int32) type still
			' lets this return Nothing. Callers should check HasValue before reading .Value, which
			' throws InvalidOperationException when no value is held.
			Return Me._AgentClientId
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			' Stores Value exactly as given, including Nothing; no check here ties it to the
			' column's not-null flag.
			Me._AgentClientId = Value 
		End Set
	End Property
	Private _AgentClientId As System.Nullable(Of Int32)

	''' <summary>
	'''TransactionId int,not null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property TransactionId() As System.Nullable(Of Int32)
		Get
			' Same not-null column flag and nullable type as AgentClientId, so Nothing is possible
			' here too.
			Return Me._TransactionId
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			Me._TransactionId = Value 
		End Set
	End Property
	Private _TransactionId As System.Nullable(Of Int32)

	''' <summary>
	'''InterestAmount decimal,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property InterestAmount() As System.Nullable(Of Decimal)
		Get
			' The column is SQL money (SqlMoney provider type), which keeps four decimal places. A
			' Decimal such as 10.12345 has five places, so it may not read back exactly after a
			' store and reload.
			Return Me._InterestAmount
		End Get
		Set (ByVal Value As System.Nullable(Of Decimal))
			' No rounding happens in the setter; the full Decimal is kept in memory until it is
			' stored.
			Me._InterestAmount = Value 
		End Set
	End Property
	Private _InterestAmount As System.Nullable(Of Decimal)

	''' <summary>
	'''PenaltyAmount decimal,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PenaltyAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property PenaltyAmount() As System.Nullable(Of Decimal)
		Get
			' Nothing and zero are distinct here, as for every money column. Code that sums
			' amounts must decide how to treat Nothing, for example with GetValueOrDefault(),
			' which yields 0.
			Return Me._PenaltyAmount
		End Get
		Set (ByVal Value As System.Nullable(Of Decimal))
			Me._PenaltyAmount = Value 
		End Set
	End Property
	Private _PenaltyAmount As System.Nullable(Of Decimal)

	''' <summary>
	'''AmountCash decimal,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AmountCash", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property AmountCash() As System.Nullable(Of Decimal)
		Get
			' Here AllowDbNull:=True matches the Nullable type, unlike the first three columns,
			' which are flagged not-null.
			Return Me._AmountCash
		End Get
		Set (ByVal Value As System.Nullable(Of Decimal))
			Me._AmountCash = Value 
		End Set
	End Property
	Private _AmountCash As System.Nullable(Of Decimal)

	''' <summary>
	'''AmountTransfer decimal,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AmountTransfer", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property AmountTransfer() As System.Nullable(Of Decimal)
		Get
			' Set independently of AmountCash; no code in this class relates the two amounts to
			' each other or to any total.
			Return Me._AmountTransfer
		End Get
		Set (ByVal Value As System.Nullable(Of Decimal))
			Me._AmountTransfer = Value 
		End Set
	End Property
	Private _AmountTransfer As System.Nullable(Of Decimal)

	''' <summary>
	'''AccountIdToTransfer int,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountIdToTransfer", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountIdToTransfer() As System.Nullable(Of Int32)
		Get
			' The attribute has IsForeignKey:=False and FkTableName:=Nothing, so the metadata
			' declares no link from this column to another table.
			Return Me._AccountIdToTransfer
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			Me._AccountIdToTransfer = Value 
		End Set
	End Property
	Private _AccountIdToTransfer As System.Nullable(Of Int32)

	''' <summary>
	'''AccountHeadId int,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
		Get
			' AccountHeadId and AccountId are both nullable Int32 columns with no foreign-key
			' metadata, and nothing here checks that they agree with each other.
			Return Me._AccountHeadId
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			Me._AccountHeadId = Value 
		End Set
	End Property
	Private _AccountHeadId As System.Nullable(Of Int32)

	''' <summary>
	'''AccountId int,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountId() As System.Nullable(Of Int32)
		Get
			Return Me._AccountId
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			Me._AccountId = Value 
		End Set
	End Property
	Private _AccountId As System.Nullable(Of Int32)

	''' <summary>
	'''CreatedBy int,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
		Get
			' None of the audit columns is filled automatically. CreatedBy, CreatedOn,
			' LastModifiedBy and LastModifiedOn stay Nothing unless a caller or the full
			' constructor supplies them.
			Return Me._CreatedBy
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			Me._CreatedBy = Value 
		End Set
	End Property
	Private _CreatedBy As System.Nullable(Of Int32)

	''' <summary>
	'''CreatedOn datetime,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
		Get
			' The column is SQL datetime, with NumericScale 3 in the attribute. Stored values keep
			' at most three fractional-second digits, so a DateTime with finer ticks may differ
			' after a round trip.
			Return Me._CreatedOn
		End Get
		Set (ByVal Value As System.Nullable(Of System.DateTime))
			' Stores the DateTime with whatever Kind it carries; no time-zone conversion happens
			' here.
			Me._CreatedOn = Value 
		End Set
	End Property
	Private _CreatedOn As System.Nullable(Of System.DateTime)

	''' <summary>
	'''LastModifiedBy int,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
		Get
			Return Me._LastModifiedBy
		End Get
		Set (ByVal Value As System.Nullable(Of Int32))
			Me._LastModifiedBy = Value 
		End Set
	End Property
	Private _LastModifiedBy As System.Nullable(Of Int32)

	''' <summary>
	'''LastModifiedOn datetime,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
		Get
			' Not updated automatically when another property changes; each setter in this class
			' writes only its own field.
			Return Me._LastModifiedOn
		End Get
		Set (ByVal Value As System.Nullable(Of System.DateTime))
			Me._LastModifiedOn = Value 
		End Set
	End Property
	Private _LastModifiedOn As System.Nullable(Of System.DateTime)

	''' <summary>
	'''TransactionDate datetime,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property TransactionDate() As System.Nullable(Of System.DateTime)
		Get
			' Separate from CreatedOn; nothing in this class copies one into the other.
			Return Me._TransactionDate
		End Get
		Set (ByVal Value As System.Nullable(Of System.DateTime))
			Me._TransactionDate = Value 
		End Set
	End Property
	Private _TransactionDate As System.Nullable(Of System.DateTime)

	''' <summary>
	'''PendingTrfAmount decimal,null
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PendingTrfAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property PendingTrfAmount() As System.Nullable(Of Decimal)
		Get
			' Last of the money columns. Like the others it has HasDefaultValue:=False and
			' DefaultValue:=Nothing in its attribute, and an unset value here is Nothing rather
			' than zero.
			Return Me._PendingTrfAmount
		End Get
		Set (ByVal Value As System.Nullable(Of Decimal))
			Me._PendingTrfAmount = Value 
		End Set
	End Property
	Private _PendingTrfAmount As System.Nullable(Of Decimal)

#Region "x_AgentClientAccountCloseMapping Constructors"
	''' <summary>
	''' Leaves every backing field at Nothing, because a Nullable field starts with no value. Use
	''' this form when properties are assigned one by one afterwards.
	''' </summary>
	Public Sub New()
		' Runs AdEntity's parameterless constructor before this object is used.
		MyBase.New
	End Sub


	''' <summary>
	''' Takes all sixteen values by position, in the same order as the property declarations.
	''' Several parameters share a type: agentclientid and transactionid are both Nullable(Of
	''' Int32), so passing them swapped compiles and silently stores each in the other's field.
	''' Because VB ignores case, each parameter hides the property of the same name inside this
	''' constructor.
	''' </summary>
	Public Sub New(ByVal agentclientaccountclosemappingid As System.Nullable(Of Int32), ByVal agentclientid As System.Nullable(Of Int32), ByVal transactionid As System.Nullable(Of Int32), ByVal interestamount As System.Nullable(Of Decimal), ByVal penaltyamount As System.Nullable(Of Decimal), ByVal amountcash As System.Nullable(Of Decimal), ByVal amounttransfer As System.Nullable(Of Decimal), ByVal accountidtotransfer As System.Nullable(Of Int32), ByVal accountheadid As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime), ByVal transactiondate As System.Nullable(Of System.DateTime), ByVal pendingtrfamount As System.Nullable(Of Decimal))
		' Base construction runs first, so AdEntity's setup is finished before any field below is
		' written.
		MyBase.New
		' Writes the backing field directly instead of going through the property, so an
		' overriding setter in a derived class does not run for values supplied here. The Me._
		' prefix matters because an unqualified name here would resolve to the parameter.
		Me._AgentClientAccountCloseMappingId = agentclientaccountclosemappingid
		Me._AgentClientId = agentclientid
		Me._TransactionId = transactionid
		' The four money arguments from interestamount to amounttransfer are all Nullable(Of
		' Decimal) and adjacent, so only their position keeps them in the right fields.
		Me._InterestAmount = interestamount
		Me._PenaltyAmount = penaltyamount
		Me._AmountCash = amountcash
		Me._AmountTransfer = amounttransfer
		Me._AccountIdToTransfer = accountidtotransfer
		Me._AccountHeadId = accountheadid
		Me._AccountId = accountid
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._TransactionDate = transactiondate
		' Every field is assigned whether or not its argument is Nothing, so passing Nothing
		' leaves that property empty, the same as the parameterless constructor would.
		Me._PendingTrfAmount = pendingtrfamount

	End Sub
#End Region
End Class
End Namespace
