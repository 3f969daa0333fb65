' Represents one row of the c_NPAAccountSetting table as a plain data holder. It keeps an
' account's overdue amounts, default and calculation dates, classification link, secured and
' unsecured splits with their provisions, and audit stamps. Each column is a private nullable
' field behind an Overridable property, and each property carries an AdDbColumnInfoAttribute that
' gives the column's name, DbType, size, nullability, key and default. The class has no logic of
' its own: values go in through either constructor or a setter and come out unchanged, so any
' derived figure must be computed and checked elsewhere.
Imports System.Data.SqlTypes

Namespace Model

	'''<summary>
	''' The persistent class for the c_NPAAccountSetting database Table.
	'''</summary> 


	Public Class c_NPAAccountSetting
		Inherits AdEntity

		#Region "Fields Declaration"

		''' <summary>
		''' Every column gets a Nullable field, so a missing or database NULL value stays Nothing
		''' and is not confused with 0 or False. A new instance starts with all 28 fields set to
		''' Nothing. The attributes mark this column and AccountId, PrincipalOverdue and
		''' NPADefaultDate as AllowDbNull false, yet nothing in this class rejects Nothing for them.
		''' Code that builds a row for saving has to fill those four itself.
		''' </summary>
		Dim _NPAAccountSettingId as Nullable(Of Integer)
		Dim _AccountId as Nullable(Of Integer)
		''' <summary>
		''' The money amounts use Nullable(Of Decimal) to match SQL money columns, with precision 19
		''' in their attributes. Decimal keeps currency figures exact, with none of the binary
		''' rounding a Double would add when provisions are summed elsewhere.
		''' </summary>
		Dim _PrincipalOverdue as Nullable(Of decimal)
		Dim _InterestOverdue as Nullable(Of decimal)
		Dim _NPADefaultDate as Nullable(Of datetime)
		Dim _OverdueDefaultdate as Nullable(Of datetime)
		Dim _CreatedBy as Nullable(Of Integer)
		Dim _CreatedOn as Nullable(Of datetime)
		Dim _LastModifiedBy as Nullable(Of Integer)
		Dim _LastModifiedOn as Nullable(Of datetime)
		Dim _NPAClassMasterId as Nullable(Of Integer)
		Dim _NoOfInstallmentsOverdue as Nullable(Of Integer)
		Dim _MiscelenousOverdue as Nullable(Of decimal)
		Dim _Balance as Nullable(Of decimal)
		Dim _SecurityAmount as Nullable(Of decimal)
		Dim _SecuredAmount as Nullable(Of decimal)
		''' <summary>
		''' The two percentage fields are Decimal here, but their columns are numeric with precision
		''' 10 and scale 0. Scale 0 leaves no fractional digits, so a value such as 37.5 set on this
		''' object cannot be kept exactly once it reaches the column.
		''' </summary>
		Dim _SecuredPercentage as Nullable(Of decimal)
		Dim _SecuredProvision as Nullable(Of decimal)
		Dim _UnSecuredAmount as Nullable(Of decimal)
		Dim _UnSecuredPercentage as Nullable(Of decimal)
		Dim _UnSecuredProvision as Nullable(Of decimal)
		Dim _IsModified as Nullable(Of boolean)
		Dim _AccountHeadId as Nullable(Of Integer)
		Dim _NPACalculationDate as Nullable(Of datetime)
		Dim _IsPAAccount as Nullable(Of boolean)
		Dim _ProvActMaintained as Nullable(Of decimal)
		''' <summary>
		''' ActionTakenForRecovery is the only reference-type field, so it needs no Nullable
		''' wrapper; Nothing already stands for NULL.
		''' </summary>
		Dim _ActionTakenForRecovery As String
		''' <summary>
		''' NPADefaultOnDate is a separate column from NPADefaultDate. The two are never linked, so
		''' setting one leaves the other as it was.
		''' </summary>
		Dim _NPADefaultOnDate as Nullable(Of datetime)


		#End Region

		#Region "Constructors"

		''' <summary>
		''' The parameterless constructor leaves every field as Nothing. An object built this way
		''' has no values until its properties are set one by one.
		''' </summary>
		Public Sub New()
		End Sub


		''' <summary>
		''' Takes all 28 column values by position, in the same order as the field declarations, and
		''' stores each one unchanged. Many neighbouring parameters share a type, such as
		''' securedamount, securedpercentage and securedprovision, all Decimal. Swapping two of them
		''' still compiles and silently puts values into the wrong columns, so callers must keep
		''' this exact order.
		''' </summary>
		Public Sub New (npaaccountsettingid As Nullable(Of Integer), accountid As Nullable(Of Integer), principaloverdue As Nullable(Of decimal), interestoverdue As Nullable(Of decimal), npadefaultdate As Nullable(Of datetime), overduedefaultdate as Nullable(Of datetime), createdby As Nullable(Of Integer), createdon As Nullable(Of datetime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon as Nullable(Of datetime), npaclassmasterid As Nullable(Of Integer), noofinstallmentsoverdue as Nullable(Of Integer), miscelenousoverdue As Nullable(Of decimal), balance as Nullable(Of decimal), securityamount As Nullable(Of decimal), securedamount as Nullable(Of decimal), securedpercentage As Nullable(Of decimal), securedprovision as Nullable(Of decimal), unsecuredamount As Nullable(Of decimal), unsecuredpercentage as Nullable(Of decimal), unsecuredprovision As Nullable(Of decimal), ismodified as Nullable(Of boolean), accountheadid As Nullable(Of Integer), npacalculationdate as Nullable(Of datetime), ispaaccount As Nullable(Of boolean), provactmaintained as Nullable(Of decimal), actiontakenforrecovery As String, npadefaultondate as Nullable(Of datetime))
			' The identity key is accepted like any other value, with no check for range, sign or
			' presence. Passing Nothing or 0 here is stored as is.
			Me._NPAAccountSettingId = npaaccountsettingid
			Me._AccountId = accountid
			Me._PrincipalOverdue = principaloverdue
			Me._InterestOverdue = interestoverdue
			Me._NPADefaultDate = npadefaultdate
			Me._OverdueDefaultdate = overduedefaultdate
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._NPAClassMasterId = npaclassmasterid
			Me._NoOfInstallmentsOverdue = noofinstallmentsoverdue
			Me._MiscelenousOverdue = miscelenousoverdue
			Me._Balance = balance
			Me._SecurityAmount = securityamount
			Me._SecuredAmount = securedamount
			Me._SecuredPercentage = securedpercentage
			Me._SecuredProvision = securedprovision
			Me._UnSecuredAmount = unsecuredamount
			Me._UnSecuredPercentage = unsecuredpercentage
			Me._UnSecuredProvision = unsecuredprovision
			' The audit fields and IsModified are copied straight from the arguments, like every
			' other field. The constructor never stamps CreatedOn or LastModifiedOn with the
			' current time.
			Me._IsModified = ismodified
			Me._AccountHeadId = accountheadid
			Me._NPACalculationDate = npacalculationdate
			Me._IsPAAccount = ispaaccount
			Me._ProvActMaintained = provactmaintained
			Me._ActionTakenForRecovery = actiontakenforrecovery
			Me._NPADefaultOnDate = npadefaultondate

		End Sub

		#End Region

		#Region "Public Properties"

		''' <summary>
		''' The primary key is described as an identity, auto-increment, read-only column, yet its
		''' setter is public. A value assigned here only lives on the object; the metadata marks the
		''' column as produced by the database. Every attribute in this class has ColumnOrdinal 0,
		''' so ColumnName is the only field in the metadata that tells the columns apart.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "NPAAccountSettingId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := true, IsAutoIncrement := true, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=True, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property NPAAccountSettingId As Nullable(Of Integer)
			Get
				' Returns Nothing until a key is assigned, for example on an object made with the
				' parameterless constructor.
				Return Me._NPAAccountSettingId
			End Get
			Set	(value As Nullable(Of Integer))
				Me._NPAAccountSettingId = value
			End Set
		End Property

		''' <summary>
		''' Foreign key to AccountId in b_Account and declared non-nullable. The property only holds
		''' the integer, so whether that account row exists is never checked here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "AccountId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=true, FkColumnName := "AccountId", FkTableName := "b_Account", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property AccountId As Nullable(Of Integer)
			Get
				Return Me._AccountId
			End Get
			Set	(value As Nullable(Of Integer))
				Me._AccountId = value
			End Set
		End Property

		''' <summary>
		''' PrincipalOverdue is non-nullable in the metadata, with a database default of 0. The
		''' field still starts as Nothing on a new object, so the 0 comes only from the column
		''' default and never from this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "PrincipalOverdue", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=true, DefaultValue := 0, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property PrincipalOverdue As Nullable(Of decimal)
			Get
				Return Me._PrincipalOverdue
			End Get
			Set	(value As Nullable(Of decimal))
				Me._PrincipalOverdue = value
			End Set
		End Property

		''' <summary>
		''' Unlike PrincipalOverdue, InterestOverdue allows NULL but still has a default of 0. A
		''' Nothing here can therefore mean either no value or a value left to the database default,
		''' depending on how the row is written.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "InterestOverdue", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=true, DefaultValue := 0, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property InterestOverdue As Nullable(Of decimal)
			Get
				Return Me._InterestOverdue
			End Get
			Set	(value As Nullable(Of decimal))
				Me._InterestOverdue = value
			End Set
		End Property

		''' <summary>
		''' One of the required date columns. The datetime metadata, with precision 23 and scale 3,
		''' matches SQL Server datetime, which keeps milliseconds only roughly. A DateTime with
		''' finer ticks may not round-trip exactly.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.datetime, ColumnDescription := Nothing, ColumnName := "NPADefaultDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property NPADefaultDate As Nullable(Of datetime)
			Get
				Return Me._NPADefaultDate
			End Get
			Set	(value As Nullable(Of datetime))
				Me._NPADefaultDate = value
			End Set
		End Property

		''' <summary>
		''' The ColumnName string keeps the lower-case d in OverdueDefaultdate, matching the
		''' property name. Any rename has to keep this string equal to the real column name.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.datetime, ColumnDescription := Nothing, ColumnName := "OverdueDefaultdate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property OverdueDefaultdate As Nullable(Of datetime)
			Get
				Return Me._OverdueDefaultdate
			End Get
			Set	(value As Nullable(Of datetime))
				Me._OverdueDefaultdate = value
			End Set
		End Property

		''' <summary>
		''' CreatedBy and the other audit columns are all nullable, and this class never fills any
		''' of them.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property CreatedBy As Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set	(value As Nullable(Of Integer))
				Me._CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' The creation timestamp is stored as given. Nothing here keeps it earlier than
		''' LastModifiedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.datetime, ColumnDescription := Nothing, ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property CreatedOn As Nullable(Of datetime)
			Get
				Return Me._CreatedOn
			End Get
			Set	(value As Nullable(Of datetime))
				Me._CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' The last-modifier id is a plain integer with no foreign-key metadata, unlike AccountId
		''' and NPAClassMasterId.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property LastModifiedBy As Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set	(value As Nullable(Of Integer))
				Me._LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' The modification timestamp is nullable, so a row that has never been changed can keep
		''' Nothing here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.datetime, ColumnDescription := Nothing, ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property LastModifiedOn As Nullable(Of datetime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set	(value As Nullable(Of datetime))
				Me._LastModifiedOn = value
			End Set
		End Property

		''' <summary>
		''' Nullable foreign key to NPAClassMasterId in b_NPAClassMaster. Nothing means the account
		''' has no class assigned, and the relation is never checked here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "NPAClassMasterId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=true, FkColumnName := "NPAClassMasterId", FkTableName := "b_NPAClassMaster", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property NPAClassMasterId As Nullable(Of Integer)
			Get
				Return Me._NPAClassMasterId
			End Get
			Set	(value As Nullable(Of Integer))
				Me._NPAClassMasterId = value
			End Set
		End Property

		''' <summary>
		''' The overdue installment count is a plain nullable integer. Negative values are not
		''' rejected.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "NoOfInstallmentsOverdue", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property NoOfInstallmentsOverdue As Nullable(Of Integer)
			Get
				Return Me._NoOfInstallmentsOverdue
			End Get
			Set	(value As Nullable(Of Integer))
				Me._NoOfInstallmentsOverdue = value
			End Set
		End Property

		''' <summary>
		''' The property and column names are both spelled MiscelenousOverdue. That exact spelling
		''' is the link to the table, so the ColumnName string must stay as it is even if the
		''' property is renamed.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "MiscelenousOverdue", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property MiscelenousOverdue As Nullable(Of decimal)
			Get
				Return Me._MiscelenousOverdue
			End Get
			Set	(value As Nullable(Of decimal))
				Me._MiscelenousOverdue = value
			End Set
		End Property

		''' <summary>
		''' Balance is a money column stored independently. It is never computed from
		''' PrincipalOverdue, InterestOverdue or MiscelenousOverdue, and nothing keeps it consistent
		''' with them.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "Balance", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property Balance As Nullable(Of decimal)
			Get
				Return Me._Balance
			End Get
			Set	(value As Nullable(Of decimal))
				Me._Balance = value
			End Set
		End Property

		''' <summary>
		''' SecurityAmount and SecuredAmount are two separate money columns. Setting one never
		''' updates the other.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "SecurityAmount", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property SecurityAmount As Nullable(Of decimal)
			Get
				Return Me._SecurityAmount
			End Get
			Set	(value As Nullable(Of decimal))
				Me._SecurityAmount = value
			End Set
		End Property

		''' <summary>
		''' SecuredAmount is kept as given. The class does not tie it to Balance or UnSecuredAmount,
		''' so a split that does not add up is not detected here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "SecuredAmount", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property SecuredAmount As Nullable(Of decimal)
			Get
				Return Me._SecuredAmount
			End Get
			Set	(value As Nullable(Of decimal))
				Me._SecuredAmount = value
			End Set
		End Property

		''' <summary>
		''' The property is Decimal, but the numeric column has scale 0 and a ColumnSize of 17,
		''' which is larger than the 8 used by the money columns.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "SecuredPercentage", ColumnOrdinal := 0, ColumnSize := 17, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 0, ProviderSpecificDataType := GetType(SqlTypes.SqlDecimal), CoreDbType := "numeric")> _
		Public Overridable Property SecuredPercentage As Nullable(Of decimal)
			Get
				Return Me._SecuredPercentage
			End Get
			Set	(value As Nullable(Of decimal))
				Me._SecuredPercentage = value
			End Set
		End Property

		''' <summary>
		''' The secured provision is stored as given. It is not derived here from SecuredAmount and
		''' SecuredPercentage, so changing either of those leaves this value stale until it is
		''' recomputed and set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "SecuredProvision", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property SecuredProvision As Nullable(Of decimal)
			Get
				Return Me._SecuredProvision
			End Get
			Set	(value As Nullable(Of decimal))
				Me._SecuredProvision = value
			End Set
		End Property

		''' <summary>
		''' UnSecuredAmount is the unsecured counterpart of SecuredAmount and is just as
		''' independent. Nothing here enforces any relation between the two.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "UnSecuredAmount", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property UnSecuredAmount As Nullable(Of decimal)
			Get
				Return Me._UnSecuredAmount
			End Get
			Set	(value As Nullable(Of decimal))
				Me._UnSecuredAmount = value
			End Set
		End Property

		''' <summary>
		''' Same numeric scale-0 column as SecuredPercentage. Fractional percentages set on the
		''' object lose their fraction at the column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "UnSecuredPercentage", ColumnOrdinal := 0, ColumnSize := 17, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 0, ProviderSpecificDataType := GetType(SqlTypes.SqlDecimal), CoreDbType := "numeric")> _
		Public Overridable Property UnSecuredPercentage As Nullable(Of decimal)
			Get
				Return Me._UnSecuredPercentage
			End Get
			Set	(value As Nullable(Of decimal))
				Me._UnSecuredPercentage = value
			End Set
		End Property

		''' <summary>
		''' The unsecured provision is held as given. Like SecuredProvision, it must be recomputed
		''' and set by the caller whenever its inputs change.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "UnSecuredProvision", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property UnSecuredProvision As Nullable(Of decimal)
			Get
				Return Me._UnSecuredProvision
			End Get
			Set	(value As Nullable(Of decimal))
				Me._UnSecuredProvision = value
			End Set
		End Property

		''' <summary>
		''' IsModified is a nullable bit, so it has three states: True, False and Nothing. Code that
		''' tests it must handle Nothing, because a plain If on a Nothing Boolean? treats it as
		''' False. This flag is a table column; setting any other property never changes it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.boolean, ColumnDescription := Nothing, ColumnName := "IsModified", ColumnOrdinal := 0, ColumnSize := 1, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType([Boolean]), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlBoolean), CoreDbType := "bit")> _
		Public Overridable Property IsModified As Nullable(Of boolean)
			Get
				Return Me._IsModified
			End Get
			Set	(value As Nullable(Of boolean))
				Me._IsModified = value
			End Set
		End Property

		''' <summary>
		''' AccountHeadId is a plain integer column. Its metadata, unlike AccountId's, does not mark
		''' it as a foreign key.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.int32, ColumnDescription := Nothing, ColumnName := "AccountHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlInt32), CoreDbType := "int")> _
		Public Overridable Property AccountHeadId As Nullable(Of Integer)
			Get
				Return Me._AccountHeadId
			End Get
			Set	(value As Nullable(Of Integer))
				Me._AccountHeadId = value
			End Set
		End Property

		''' <summary>
		''' The calculation date is nullable. It is stored as given, with no check that it falls
		''' after NPADefaultDate or any other date in the row.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.datetime, ColumnDescription := Nothing, ColumnName := "NPACalculationDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property NPACalculationDate As Nullable(Of datetime)
			Get
				Return Me._NPACalculationDate
			End Get
			Set	(value As Nullable(Of datetime))
				Me._NPACalculationDate = value
			End Set
		End Property

		''' <summary>
		''' IsPAAccount is nullable, with a database default of 0, which is False for a bit column.
		''' As with PrincipalOverdue, that default lives only in the metadata, and a new object
		''' reports Nothing until the property is set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.boolean, ColumnDescription := Nothing, ColumnName := "IsPAAccount", ColumnOrdinal := 0, ColumnSize := 1, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType([Boolean]), IsPrimaryKey:=False, HasDefaultValue:=true, DefaultValue := 0, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlBoolean), CoreDbType := "bit")> _
		Public Overridable Property IsPAAccount As Nullable(Of boolean)
			Get
				Return Me._IsPAAccount
			End Get
			Set	(value As Nullable(Of boolean))
				Me._IsPAAccount = value
			End Set
		End Property

		''' <summary>
		''' ProvActMaintained is a separate money amount. It is never compared with SecuredProvision
		''' or UnSecuredProvision here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "ProvActMaintained", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlMoney), CoreDbType := "money")> _
		Public Overridable Property ProvActMaintained As Nullable(Of decimal)
			Get
				Return Me._ProvActMaintained
			End Get
			Set	(value As Nullable(Of decimal))
				Me._ProvActMaintained = value
			End Set
		End Property

		''' <summary>
		''' ActionTakenForRecovery maps to a varchar column of size 100. The setter accepts a string
		''' of any length, so a longer value is only limited when it reaches the database.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.string, ColumnDescription := Nothing, ColumnName := "ActionTakenForRecovery", ColumnOrdinal := 0, ColumnSize := 100, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(SqlTypes.SqlString), CoreDbType := "varchar")> _
		Public Overridable Property ActionTakenForRecovery As String
			Get
				Return Me._ActionTakenForRecovery
			End Get
			Set	(value As String)
				Me._ActionTakenForRecovery = value
			End Set
		End Property		
		''' <summary>
		''' NPADefaultOnDate is a nullable datetime column with the same precision as
		''' NPADefaultDate. Unlike NPADefaultDate, it allows NULL, so it can stay Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.datetime, ColumnDescription := Nothing, ColumnName := "NPADefaultOnDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=false, DefaultValue := Nothing, IsReadOnly:=False, IsForeignKey:=false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
		Public Overridable Property NPADefaultOnDate As Nullable(Of datetime)
			Get
				' Returns whatever was last set, or Nothing if the date was never assigned.
				Return Me._NPADefaultOnDate
			End Get
			Set	(value As Nullable(Of datetime))
				Me._NPADefaultOnDate = value
			End Set
		End Property
	
		#End Region

 	End Class 

End Namespace
