' Defines three row classes that inherit AdEntity, each mirroring the columns of one database
' table as its attributes describe them. Each class keeps one private field per column and exposes
' it through an Overridable property. An AdDbColumnInfo attribute on each property records the
' column's name, type, size, nullability, key, identity and foreign-key flags. A caller fills an
' instance in one of two ways: the parameterless constructor followed by property sets, or the
' full constructor, which takes every column in field order. None of the classes validates,
' converts or links its values; the column rules live only in the attributes, and the properties
' store whatever they are given.
Imports Pelravia.Bank.Model
Namespace Model

	''' <summary>
	''' Holds bank-account details: a generated key, two optional integer ids (neither flagged as a
	''' foreign key), three optional text fields about another bank's account, and four audit
	''' fields. Every column except BankAccountId allows database nulls, so an instance with only
	''' the key set still meets the column rules.
	''' </summary>
	Public Class tr_BankAccounts 
		Inherits AdEntity 
		
		''' <summary>
		''' Stays Nothing until a caller or the full constructor sets it. Because the column is an
		''' identity, a row the database has not yet numbered has no value here.
		''' </summary>
		Private _BankAccountId As Nullable(Of Int32) 
		Private _AccountHeadId As Nullable(Of Int32) 
		Private _AccountId As Nullable(Of Int32) 
		''' <summary>
		''' The spelling OtheBankName is used as it stands in the field, the property and the
		''' ColumnName string. Renaming any one of the three does not rename the others, so they
		''' must be changed together to stay aligned.
		''' </summary>
		Private _OtheBankName As String 
		Private _OtherBankAccountNo As String 
		Private _OtherBankAccountTitle As String 
		Private _CreatedBy As Nullable(Of Int32) 
		Private _CreatedOn As Nullable(Of DateTime) 
		Private _LastModifiedBy As Nullable(Of Int32) 
		Private _LastModifiedOn As Nullable(Of DateTime) 

		''' <summary>
		''' Leaves every field Nothing, so each property reads back Nothing until it is assigned.
		''' Callers that fill an instance one property at a time start here.
		''' </summary>
		Public Sub New() 
			
		End Sub

		''' <summary>
		''' Copies each argument into its field in parameter order, with no checks. Five of the ten
		''' parameters are Nullable(Of Int32) and two are Nullable(Of DateTime). Swapping createdby
		''' and lastmodifiedby at a call site therefore compiles and silently stores each id in the
		''' other's field; named arguments avoid this.
		''' </summary>
		Public Sub New (ByVal bankaccountid As Nullable(Of Int32),ByVal accountheadid As Nullable(Of Int32),ByVal accountid As Nullable(Of Int32),ByVal othebankname As String,ByVal otherbankaccountno As String,ByVal otherbankaccounttitle As String,ByVal createdby As Nullable(Of Int32),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifiedby As Nullable(Of Int32),ByVal lastmodifiedon As Nullable(Of DateTime))
			_BankAccountId = bankaccountid 
			_AccountHeadId = accountheadid 
			_AccountId = accountid 
			_OtheBankName = othebankname 
			_OtherBankAccountNo = otherbankaccountno 
			_OtherBankAccountTitle = otherbankaccounttitle 
			_CreatedBy = createdby 
			_CreatedOn = createdon 
			_LastModifiedBy = lastmodifiedby 
			_LastModifiedOn = lastmodifiedon 			
		End Sub
		
		
		''' <summary>
		''' Key column: identity, auto-increment, read-only, not null and primary key. The public
		''' setter still accepts any value, including Nothing. ColumnOrdinal is 0 on this and every
		''' other column attribute in these classes, so the ColumnName string is the only per-column
		''' identifier the attribute carries.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "BankAccountId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:= True, IsAutoIncrement := True, DataType := GetType(Int32), IsPrimaryKey:=True, HasDefaultValue := False, IsReadOnly := True, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property BankAccountId() As Nullable(Of Int32)
			Get
				Return _BankAccountId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_BankAccountId = Value 
			End Set
		End Property 

		''' <summary>
		''' This column allows database nulls, unlike AccountHeadId in tr_CashCurrencyHead, which
		''' does not. Nothing is therefore a valid stored value here.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "AccountHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property AccountHeadId() As Nullable(Of Int32)
			Get
				Return _AccountHeadId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_AccountHeadId = Value 
			End Set
		End Property 

		''' <summary>
		''' Optional int with no foreign-key flag. The setter takes any integer, including zero or a
		''' negative number, without a range check.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "AccountId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property AccountId() As Nullable(Of Int32)
			Get
				Return _AccountId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_AccountId = Value 
			End Set
		End Property 

		''' <summary>
		''' Optional varchar of size 100. The setter neither trims nor measures the string, so a
		''' longer value is held unchanged; the size limit exists only in the attribute.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "OtheBankName", ColumnOrdinal := 0, ColumnSize := 100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property OtheBankName() As String
			Get
				Return _OtheBankName 
			End Get
			Set(ByVal Value As String )
				_OtheBankName = Value 
			End Set
		End Property 

		''' <summary>
		''' Varchar of size 15, the narrowest text column in this class. A 16-character account
		''' number is stored in the field as is. Because the type is String, leading zeros survive:
		''' 001234 stays 001234 rather than becoming 1234.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "OtherBankAccountNo", ColumnOrdinal := 0, ColumnSize := 15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property OtherBankAccountNo() As String
			Get
				Return _OtherBankAccountNo 
			End Get
			Set(ByVal Value As String )
				_OtherBankAccountNo = Value 
			End Set
		End Property 

		''' <summary>
		''' Same shape as OtheBankName: optional varchar, size 100, with no length check in the
		''' setter.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "OtherBankAccountTitle", ColumnOrdinal := 0, ColumnSize := 100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property OtherBankAccountTitle() As String
			Get
				Return _OtherBankAccountTitle 
			End Get
			Set(ByVal Value As String )
				_OtherBankAccountTitle = Value 
			End Set
		End Property 

		''' <summary>
		''' CreatedBy and LastModifiedBy are plain nullable ints with no foreign-key flag. Nothing
		''' in this class fills them or their matching timestamps, so they hold only what a caller
		''' assigns.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_CreatedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' A datetime column with precision 23 and scale 3, meaning millisecond digits in the
		''' column metadata. The DateTime in the property keeps full tick resolution:
		''' 10:00:00.1234567 is held here with all seven fractional digits.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_CreatedOn = Value 
			End Set
		End Property 

		''' <summary>
		''' Independent of CreatedBy: setting one leaves the other untouched, and no code here
		''' copies values between them.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_LastModifiedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' Nullable, so a row that has never been modified can read back Nothing. No ordering is
		''' checked, so a LastModifiedOn earlier than CreatedOn is accepted.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_LastModifiedOn = Value 
			End Set
		End Property 
		
	End Class

	''' <summary>
	''' Holds broker details, with the same audit fields as tr_BankAccounts plus a PassedBy/PassedOn
	''' pair. BrokerName is the only non-key column here that disallows database nulls.
	''' </summary>
	Public Class tr_Broker 
		Inherits AdEntity 
		
		Private _BrokerId As Nullable(Of Int32) 
		Private _BrokerName As String 
		Private _Address As String 
		Private _AccountNumber As String 
		Private _RegistrationNo As String 
		''' <summary>
		''' A nullable Decimal, so Nothing and 0 are distinct values and a caller can tell an unset
		''' amount from a zero one.
		''' </summary>
		Private _Amount As Nullable(Of Decimal) 
		Private _CreatedBy As Nullable(Of Int32) 
		Private _CreatedOn As Nullable(Of DateTime) 
		Private _LastModifiedBy As Nullable(Of Int32) 
		Private _LastModifiedOn As Nullable(Of DateTime) 
		''' <summary>
		''' PassedBy and PassedOn are set independently; nothing here requires that both or neither
		''' be set.
		''' </summary>
		Private _PassedBy As Nullable(Of Int32) 
		Private _PassedOn As Nullable(Of DateTime) 

		''' <summary>
		''' Leaves all twelve fields Nothing, including the not-null BrokerName, which must be
		''' assigned before the instance meets its column rules.
		''' </summary>
		Public Sub New() 
			
		End Sub

		''' <summary>
		''' Copies twelve arguments into their fields in order, without checks. Same-typed
		''' parameters such as createdby, lastmodifiedby and passedby, all Nullable(Of Int32), can
		''' be swapped at a call site without a compile error.
		''' </summary>
		Public Sub New (ByVal brokerid As Nullable(Of Int32),ByVal brokername As String,ByVal address As String,ByVal accountnumber As String,ByVal registrationno As String,ByVal amount As Nullable(Of Decimal),ByVal createdby As Nullable(Of Int32),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifiedby As Nullable(Of Int32),ByVal lastmodifiedon As Nullable(Of DateTime),ByVal passedby As Nullable(Of Int32),ByVal passedon As Nullable(Of DateTime))
			_BrokerId = brokerid 
			_BrokerName = brokername 
			_Address = address 
			_AccountNumber = accountnumber 
			_RegistrationNo = registrationno 
			_Amount = amount 
			_CreatedBy = createdby 
			_CreatedOn = createdon 
			_LastModifiedBy = lastmodifiedby 
			_LastModifiedOn = lastmodifiedon 
			_PassedBy = passedby 
			_PassedOn = passedon 			
		End Sub
		
		
		''' <summary>
		''' Primary key with the same identity, auto-increment and read-only flags as BankAccountId
		''' in tr_BankAccounts. The property still has a public setter.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "BrokerId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:= True, IsAutoIncrement := True, DataType := GetType(Int32), IsPrimaryKey:=True, HasDefaultValue := False, IsReadOnly := True, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property BrokerId() As Nullable(Of Int32)
			Get
				Return _BrokerId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_BrokerId = Value 
			End Set
		End Property 

		''' <summary>
		''' Not null per the attribute, with size 50. The setter still accepts Nothing or a longer
		''' string; only the attribute records these rules.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "BrokerName", ColumnOrdinal := 0, ColumnSize := 50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property BrokerName() As String
			Get
				Return _BrokerName 
			End Get
			Set(ByVal Value As String )
				_BrokerName = Value 
			End Set
		End Property 

		''' <summary>
		''' At size 200, the widest text column in these classes. It is optional and not
		''' length-checked.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "Address", ColumnOrdinal := 0, ColumnSize := 200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property Address() As String
			Get
				Return _Address 
			End Get
			Set(ByVal Value As String )
				_Address = Value 
			End Set
		End Property 

		''' <summary>
		''' Same size 15 as OtherBankAccountNo in tr_BankAccounts. It is held as String, so leading
		''' zeros are preserved.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "AccountNumber", ColumnOrdinal := 0, ColumnSize := 15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property AccountNumber() As String
			Get
				Return _AccountNumber 
			End Get
			Set(ByVal Value As String )
				_AccountNumber = Value 
			End Set
		End Property 

		''' <summary>
		''' Optional varchar of size 50. As with the other text properties, the setter stores the
		''' value unchanged.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.String, ColumnName := "RegistrationNo", ColumnOrdinal := 0, ColumnSize := 50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(String), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar" )>  _
		Public Overridable Property RegistrationNo() As String
			Get
				Return _RegistrationNo 
			End Get
			Set(ByVal Value As String )
				_RegistrationNo = Value 
			End Set
		End Property 

		''' <summary>
		''' A decimal column with precision 18 and scale 0, so the metadata describes whole numbers
		''' of up to 18 digits. The property keeps fractional digits: assigning 1500.75 stores
		''' 1500.75 in the field, while scale 0 appears only in the attribute.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Decimal, ColumnName := "Amount", ColumnOrdinal := 0, ColumnSize := 17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 18, NumericScale := 0, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType := "decimal" )>  _
		Public Overridable Property Amount() As Nullable(Of Decimal)
			Get
				Return _Amount 
			End Get
			Set(ByVal Value As Nullable(Of Decimal) )
				_Amount = Value 
			End Set
		End Property 

		''' <summary>
		''' Same audit column as CreatedBy in tr_BankAccounts, with an identical attribute. Nothing
		''' here sets it automatically.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_CreatedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' Optional datetime with scale 3, as in the other audit timestamps. It is not compared
		''' with PassedOn or LastModifiedOn.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_CreatedOn = Value 
			End Set
		End Property 

		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_LastModifiedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' Nullable, and no ordering is checked against CreatedOn; the setter stores whatever
		''' DateTime it receives.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_LastModifiedOn = Value 
			End Set
		End Property 

		''' <summary>
		''' Optional int with no foreign-key flag. It can be set without PassedOn, and the reverse
		''' also holds.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "PassedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property PassedBy() As Nullable(Of Int32)
			Get
				Return _PassedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_PassedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' Optional datetime like the other timestamps. A value here does not require PassedBy to
		''' be set.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "PassedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property PassedOn() As Nullable(Of DateTime)
			Get
				Return _PassedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_PassedOn = Value 
			End Set
		End Property 
		
	End Class

	''' <summary>
	''' Holds a pairing of a currency with an account head, plus a generated key and four audit
	''' fields. It is the only class here with a foreign-key flag: CurrencyId refers to CurrencyId
	''' in g_Currency. Both CurrencyId and AccountHeadId disallow database nulls, yet the
	''' parameterless constructor leaves them Nothing, so both must be set before the instance meets
	''' the column rules.
	''' </summary>
	Public Class tr_CashCurrencyHead 
		Inherits AdEntity 
		
		Private _CashCurrencyHeadId As Nullable(Of Int32) 
		Private _CurrencyId As Nullable(Of Int32) 
		Private _AccountHeadId As Nullable(Of Int32) 
		Private _CreatedBy As Nullable(Of Int32) 
		Private _CreatedOn As Nullable(Of DateTime) 
		Private _LastModifiedBy As Nullable(Of Int32) 
		Private _LastModifiedOn As Nullable(Of DateTime) 

		''' <summary>
		''' Leaves all seven fields Nothing, including the two not-null ids.
		''' </summary>
		Public Sub New() 
			
		End Sub

		''' <summary>
		''' Copies seven arguments into their fields in order. Five of them are Nullable(Of Int32),
		''' so currencyid and accountheadid can be swapped at a call site with no compile error,
		''' which would put an account head id into the foreign-key field.
		''' </summary>
		Public Sub New (ByVal cashcurrencyheadid As Nullable(Of Int32),ByVal currencyid As Nullable(Of Int32),ByVal accountheadid As Nullable(Of Int32),ByVal createdby As Nullable(Of Int32),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifiedby As Nullable(Of Int32),ByVal lastmodifiedon As Nullable(Of DateTime))
			_CashCurrencyHeadId = cashcurrencyheadid 
			_CurrencyId = currencyid 
			_AccountHeadId = accountheadid 
			_CreatedBy = createdby 
			_CreatedOn = createdon 
			_LastModifiedBy = lastmodifiedby 
			_LastModifiedOn = lastmodifiedon 			
		End Sub
		
		
		''' <summary>
		''' Identity primary key, read-only and not null, with the same flags as the keys of the
		''' other two classes.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "CashCurrencyHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:= True, IsAutoIncrement := True, DataType := GetType(Int32), IsPrimaryKey:=True, HasDefaultValue := False, IsReadOnly := True, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property CashCurrencyHeadId() As Nullable(Of Int32)
			Get
				Return _CashCurrencyHeadId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_CashCurrencyHeadId = Value 
			End Set
		End Property 

		''' <summary>
		''' Foreign key to g_Currency.CurrencyId and not null. The setter does not check that the id
		''' exists in that table, so an unknown id such as 0 is held as is.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "CurrencyId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := True, FkColumnName := "CurrencyId", FkTableName := "g_Currency", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property CurrencyId() As Nullable(Of Int32)
			Get
				Return _CurrencyId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_CurrencyId = Value 
			End Set
		End Property 

		''' <summary>
		''' Not null here but not flagged as a foreign key. This differs from tr_BankAccounts, where
		''' the column of the same name allows nulls.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "AccountHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property AccountHeadId() As Nullable(Of Int32)
			Get
				Return _AccountHeadId 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_AccountHeadId = Value 
			End Set
		End Property 

		''' <summary>
		''' An audit id with no foreign-key flag. It is optional and filled only by a caller.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_CreatedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' An optional datetime with scale 3, stored as given.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_CreatedOn = Value 
			End Set
		End Property 

		''' <summary>
		''' Independent of CreatedBy; no code here copies between the two.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.Int32, ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(Int32), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int" )>  _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy 
			End Get
			Set(ByVal Value As Nullable(Of Int32) )
				_LastModifiedBy = Value 
			End Set
		End Property 

		''' <summary>
		''' Nullable and unordered relative to CreatedOn; an earlier value is accepted.
		''' </summary>
		<AdDbColumnInfo( DbType := System.Data.DbType.DateTime, ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:= False, IsAutoIncrement := False, DataType := GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue := False, IsReadOnly := False, IsForeignKey := False, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime" )>  _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn 
			End Get
			Set(ByVal Value As Nullable(Of DateTime) )
				_LastModifiedOn = Value 
			End Set
		End Property 
		
	End Class


End Namespace
