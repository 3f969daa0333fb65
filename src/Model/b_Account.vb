' Carries one account record as fifty private nullable fields. Each field is exposed through an
' overridable property whose AdDbColumnInfoAttribute records the matching database column: its
' name, DbType, size, nullability, key and foreign-key links, precision and any declared default.
' Values enter either through the parameterless constructor followed by property sets, or all at
' once through the positional constructor, which copies each argument into its field in
' declaration order. Getters and setters pass values through unchanged, with no validation,
' conversion or cross-field logic, so the column rules the attributes describe are not applied by
' this class. Instances share no state and need no particular call order.
Imports Pelravia.Framework
Namespace Model
''' <summary>
''' Every member declared here is plain storage, and nothing in this class reads the attributes it
''' carries, so any column rule must be applied outside these members.
''' </summary>
Public Class b_Account
Inherits AdEntity

#Region "Class Level Variables"
''' <summary>
''' Every value-typed field is wrapped in Nullable, so "not set" (Nothing, HasValue False) stays
''' distinct from a real zero or False. For example, reading .Value while _AccountId is still
''' Nothing throws InvalidOperationException, whereas a stored 0 reads back as 0.
''' </summary>
Private _AccountId As Nullable(Of Int32)
Private _ClientId As Nullable(Of Int32)
Private _AccountNumber As Nullable(Of Int32)
''' <summary>
''' String fields are reference types and are not wrapped in Nullable; they start as Nothing, which
''' is distinct from a zero-length string.
''' </summary>
Private _OldAccountNumber As String
Private _OrgElementId As Nullable(Of Int32)
Private _AccountHeadId As Nullable(Of Int32)
Private _CategoryCode As Nullable(Of Int32)
Private _LedgerNumber As String
Private _AccountStatusCode As Nullable(Of Int32)
''' <summary>
''' A Nullable(Of Boolean) has three states (Nothing, True, False), so code testing this field must
''' decide how Nothing is treated before using it in a condition.
''' </summary>
Private _ChequeBookFacility As Nullable(Of Boolean)
Private _MinSignRequired As Nullable(Of Int32)
Private _AccountOpenDate As Nullable(Of DateTime)
Private _AccountCloseDate As Nullable(Of DateTime)
Private _StatusChangeDate As Nullable(Of DateTime)
''' <summary>
''' Money and rate fields use Decimal rather than Double, so amounts such as 0.1 are held exactly
''' and sums of them do not pick up binary rounding error.
''' </summary>
Private _MinimumBalance As Nullable(Of Decimal)
Private _ModeOfOperationCode As Nullable(Of Int32)
Private _IntroducerId As Nullable(Of Int32)
Private _IntroducerName As String
Private _SuccessFlag As Nullable(Of Int32)
Private _OpeningBalance As Nullable(Of Decimal)
Private _Balance As Nullable(Of Decimal)
Private _EnteredBy As Nullable(Of Int32)
Private _PassedBy As Nullable(Of Int32)
Private _Currency As String
Private _CreatedBy As Nullable(Of Int32)
Private _CreatedOn As Nullable(Of DateTime)
Private _LastModifiedBy As Nullable(Of Int32)
Private _LastModifiedOn As Nullable(Of DateTime)
Private _Qualification As String
Private _AccountNumberForDisplay As String
Private _TdsRate As Nullable(Of Decimal)
Private _PreClosureIntRate As Nullable(Of Decimal)
Private _InterestRate1 As Nullable(Of Decimal)
Private _InterestRate2 As Nullable(Of Decimal)
Private _InterestRate3 As Nullable(Of Decimal)
Private _IndInterestRate As Nullable(Of Decimal)
Private _LinkAccountId As Nullable(Of Int32)
Private _FlexiAccountId As Nullable(Of Int32)
Private _IsFlexi As Nullable(Of Boolean)
Private _FlexiNoOfUnit As Nullable(Of Int32)
Private _FlexiUnitValue As Nullable(Of Decimal)
Private _FlexiAmount As Nullable(Of Decimal)
Private _FlexiMinAmount As Nullable(Of Decimal)
Private _TargetBankListId As Nullable(Of Int32)
Private _TargetBranchListId As Nullable(Of Int32)
Private _npatypeId As Nullable(Of Int32)
Private _agentId As Nullable(Of Int32)
Private _DeviceMasterId As Nullable(Of Int32)
''' <summary>
''' The field name keeps the lower-case "d" of its column name LastTransactiondate; the attribute on
''' its property depends on that exact spelling.
''' </summary>
Private _LastTransactiondate As Nullable(Of DateTime)
Private _IsAllowRenewal As Nullable(Of Boolean)

#End Region

#Region "Constructors"
''' <summary>
''' Leaves all fifty fields at Nothing, including those whose columns disallow NULL or declare a
''' default, so each needed value must be set through its property before the instance is used.
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' Takes one argument per field in the same order as the fields are declared. Many neighbouring
''' parameters share a type (for example accountid and clientid are both Nullable(Of Int32)), so
''' swapping two positional arguments compiles without warning and stores each value in the wrong
''' field; named arguments avoid this. Adding a field means extending this signature, the assignment
''' list below and every call that passes arguments by position.
''' </summary>
Public Sub New(ByVal accountid As Nullable(Of Int32), ByVal clientid As Nullable(Of Int32), ByVal accountnumber As Nullable(Of Int32), ByVal oldaccountnumber As String, ByVal orgelementid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal categorycode As Nullable(Of Int32), ByVal ledgernumber As String, ByVal accountstatuscode As Nullable(Of Int32), ByVal chequebookfacility As Nullable(Of Boolean), ByVal minsignrequired As Nullable(Of Int32), ByVal accountopendate As Nullable(Of DateTime), ByVal accountclosedate As Nullable(Of DateTime), ByVal statuschangedate As Nullable(Of DateTime), ByVal minimumbalance As Nullable(Of Decimal), ByVal modeofoperationcode As Nullable(Of Int32), ByVal introducerid As Nullable(Of Int32), ByVal introducername As String, ByVal successflag As Nullable(Of Int32), ByVal openingbalance As Nullable(Of Decimal), ByVal balance As Nullable(Of Decimal), ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal currency As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal qualification As String, ByVal accountnumberfordisplay As String, ByVal tdsrate As Nullable(Of Decimal), ByVal preclosureintrate As Nullable(Of Decimal), ByVal interestrate1 As Nullable(Of Decimal), ByVal interestrate2 As Nullable(Of Decimal), ByVal interestrate3 As Nullable(Of Decimal), ByVal indinterestrate As Nullable(Of Decimal), ByVal linkaccountid As Nullable(Of Int32), ByVal flexiaccountid As Nullable(Of Int32), ByVal isflexi As Nullable(Of Boolean), ByVal flexinoofunit As Nullable(Of Int32), ByVal flexiunitvalue As Nullable(Of Decimal), ByVal flexiamount As Nullable(Of Decimal), ByVal fleximinamount As Nullable(Of Decimal), ByVal targetbanklistid As Nullable(Of Int32), ByVal targetbranchlistid As Nullable(Of Int32), ByVal npatypeid As Nullable(Of Int32), ByVal agentid As Nullable(Of Int32), ByVal devicemasterid As Nullable(Of Int32), ByVal lasttransactiondate As Nullable(Of DateTime), ByVal isallowrenewal As Nullable(Of Boolean))
' Each line copies one argument straight into its field with no checks; a line left out here would
' silently leave that field Nothing even when the caller passed a value.
_AccountId = accountid
_ClientId = clientid
_AccountNumber = accountnumber
_OldAccountNumber = oldaccountnumber
_OrgElementId = orgelementid
_AccountHeadId = accountheadid
_CategoryCode = categorycode
_LedgerNumber = ledgernumber
_AccountStatusCode = accountstatuscode
_ChequeBookFacility = chequebookfacility
_MinSignRequired = minsignrequired
_AccountOpenDate = accountopendate
_AccountCloseDate = accountclosedate
_StatusChangeDate = statuschangedate
_MinimumBalance = minimumbalance
_ModeOfOperationCode = modeofoperationcode
_IntroducerId = introducerid
_IntroducerName = introducername
_SuccessFlag = successflag
_OpeningBalance = openingbalance
_Balance = balance
_EnteredBy = enteredby
_PassedBy = passedby
_Currency = currency
_CreatedBy = createdby
_CreatedOn = createdon
_LastModifiedBy = lastmodifiedby
_LastModifiedOn = lastmodifiedon
_Qualification = qualification
_AccountNumberForDisplay = accountnumberfordisplay
_TdsRate = tdsrate
_PreClosureIntRate = preclosureintrate
_InterestRate1 = interestrate1
_InterestRate2 = interestrate2
_InterestRate3 = interestrate3
_IndInterestRate = indinterestrate
_LinkAccountId = linkaccountid
_FlexiAccountId = flexiaccountid
_IsFlexi = isflexi
_FlexiNoOfUnit = flexinoofunit
_FlexiUnitValue = flexiunitvalue
_FlexiAmount = flexiamount
_FlexiMinAmount = fleximinamount
_TargetBankListId = targetbanklistid
_TargetBranchListId = targetbranchlistid
_npatypeId = npatypeid
_agentId = agentid
_DeviceMasterId = devicemasterid
_LastTransactiondate = lasttransactiondate
_IsAllowRenewal = isallowrenewal
End Sub
#End Region

#Region "Public Properties"
''' <summary>
''' The metadata marks AccountId as the identity, auto-increment, read-only primary key, an int
''' column that disallows NULL. The setter still accepts any value, including Nothing, and stores it
''' unchanged; the read-only flag is recorded only in the attribute and is not applied by this
''' property.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property AccountId() As Nullable(Of Int32)
Get
Return _AccountId
End Get
Set(ByVal value As Nullable(Of Int32))
_AccountId = value
End Set
End Property

''' <summary>
''' Recorded as a non-null int and as a foreign key to ClientId in b_Client. The property performs
''' no lookup, so Nothing or an id with no matching client row is held as given until the row
''' reaches the database.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ClientId", FkTableName:="b_Client", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property ClientId() As Nullable(Of Int32)
Get
Return _ClientId
End Get
Set(ByVal value As Nullable(Of Int32))
_ClientId = value
End Set
End Property

''' <summary>
''' A nullable int column that the metadata does not mark as unique, so nothing in this class
''' prevents two instances from carrying the same AccountNumber. It is separate from the string
''' columns OldAccountNumber and AccountNumberForDisplay, and setting one does not update the
''' others.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property AccountNumber() As Nullable(Of Int32)
Get
Return _AccountNumber
End Get
Set(ByVal value As Nullable(Of Int32))
_AccountNumber = value
End Set
End Property

''' <summary>
''' Declared as a nullable varchar of size 30. The limit exists only in the metadata, so a
''' 40-character string is stored in the field unchanged and is not shortened here.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="OldAccountNumber", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property OldAccountNumber() As String
Get
Return _OldAccountNumber
End Get
Set(ByVal value As String)
_OldAccountNumber = value
End Set
End Property

''' <summary>
''' A nullable int recorded as a foreign key to OrgElementId in g_OrgElement. Nothing here
''' represents a NULL column value rather than a missing reference check.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property OrgElementId() As Nullable(Of Int32)
Get
Return _OrgElementId
End Get
Set(ByVal value As Nullable(Of Int32))
_OrgElementId = value
End Set
End Property

''' <summary>
''' A non-null int with no foreign key recorded, so the metadata does not name any table whose rows
''' a valid AccountHeadId must match.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property AccountHeadId() As Nullable(Of Int32)
Get
Return _AccountHeadId
End Get
Set(ByVal value As Nullable(Of Int32))
_AccountHeadId = value
End Set
End Property

''' <summary>
''' A non-null int recorded as a foreign key to CodeId in b_Code. Unlike ClientId and OrgElementId,
''' the column name and the referenced column name differ, so code that matches keys by name must
''' use the FkColumnName value rather than the property name.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CategoryCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property CategoryCode() As Nullable(Of Int32)
Get
Return _CategoryCode
End Get
Set(ByVal value As Nullable(Of Int32))
_CategoryCode = value
End Set
End Property

''' <summary>
''' A nullable varchar of size 30, held as a string rather than a number, so leading zeros or
''' separators in a ledger number survive unchanged.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="LedgerNumber", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property LedgerNumber() As String
Get
Return _LedgerNumber
End Get
Set(ByVal value As String)
_LedgerNumber = value
End Set
End Property

''' <summary>
''' A non-null int with no foreign key recorded, unlike CategoryCode, so the metadata does not say
''' which code values are valid. Setting it does not touch StatusChangeDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountStatusCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property AccountStatusCode() As Nullable(Of Int32)
Get
Return _AccountStatusCode
End Get
Set(ByVal value As Nullable(Of Int32))
_AccountStatusCode = value
End Set
End Property

''' <summary>
''' Recorded as a non-null bit, yet the property type also allows Nothing. Of its three possible
''' states only True and False correspond to values the column accepts.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="ChequeBookFacility", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property ChequeBookFacility() As Nullable(Of Boolean)
Get
Return _ChequeBookFacility
End Get
Set(ByVal value As Nullable(Of Boolean))
_ChequeBookFacility = value
End Set
End Property

''' <summary>
''' A nullable int with no range recorded, so zero or a negative count is stored as given.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="MinSignRequired", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property MinSignRequired() As Nullable(Of Int32)
Get
Return _MinSignRequired
End Get
Set(ByVal value As Nullable(Of Int32))
_MinSignRequired = value
End Set
End Property

''' <summary>
''' A non-null datetime column with precision 23 and scale 3 recorded. The property stores the full
''' .NET DateTime, including any time-of-day part, without trimming it to the column's precision.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="AccountOpenDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property AccountOpenDate() As Nullable(Of DateTime)
Get
Return _AccountOpenDate
End Get
Set(ByVal value As Nullable(Of DateTime))
_AccountOpenDate = value
End Set
End Property

''' <summary>
''' Nullable, unlike AccountOpenDate. The class never compares the two dates, so a close date
''' earlier than the open date is held as given.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="AccountCloseDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property AccountCloseDate() As Nullable(Of DateTime)
Get
Return _AccountCloseDate
End Get
Set(ByVal value As Nullable(Of DateTime))
_AccountCloseDate = value
End Set
End Property

''' <summary>
''' A nullable datetime kept independently of AccountStatusCode. Changing the status code through
''' its setter leaves this field as it was, so a caller must set both if they are to stay in step.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="StatusChangeDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property StatusChangeDate() As Nullable(Of DateTime)
Get
Return _StatusChangeDate
End Get
Set(ByVal value As Nullable(Of DateTime))
_StatusChangeDate = value
End Set
End Property

''' <summary>
''' Recorded as a nullable money column. It is never compared with Balance in this class; for
''' example, a MinimumBalance of 1000 alongside a Balance of 200 is held without complaint.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MinimumBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property MinimumBalance() As Nullable(Of Decimal)
Get
Return _MinimumBalance
End Get
Set(ByVal value As Nullable(Of Decimal))
_MinimumBalance = value
End Set
End Property

''' <summary>
''' A nullable int with no foreign key recorded, so any integer, or Nothing, is accepted.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ModeOfOperationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property ModeOfOperationCode() As Nullable(Of Int32)
Get
Return _ModeOfOperationCode
End Get
Set(ByVal value As Nullable(Of Int32))
_ModeOfOperationCode = value
End Set
End Property

''' <summary>
''' A nullable int recorded as a foreign key to AccountId in b_Account itself, so an introducer is
''' identified by another row of the same table that this class maps.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="IntroducerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property IntroducerId() As Nullable(Of Int32)
Get
Return _IntroducerId
End Get
Set(ByVal value As Nullable(Of Int32))
_IntroducerId = value
End Set
End Property

''' <summary>
''' A nullable varchar of size 100, held separately from IntroducerId. Setting either one leaves the
''' other unchanged, so the name need not match the introducing account.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="IntroducerName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property IntroducerName() As String
Get
Return _IntroducerName
End Get
Set(ByVal value As String)
_IntroducerName = value
End Set
End Property

''' <summary>
''' A non-null int whose metadata declares a default of 0. That default lives only in the attribute:
''' after the parameterless constructor the field is Nothing, not 0, until something assigns it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SuccessFlag", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property SuccessFlag() As Nullable(Of Int32)
Get
Return _SuccessFlag
End Get
Set(ByVal value As Nullable(Of Int32))
_SuccessFlag = value
End Set
End Property

''' <summary>
''' A non-null money column kept apart from Balance, with no link between the two in this class.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property OpeningBalance() As Nullable(Of Decimal)
Get
Return _OpeningBalance
End Get
Set(ByVal value As Nullable(Of Decimal))
_OpeningBalance = value
End Set
End Property

''' <summary>
''' A non-null money column. It is not derived from OpeningBalance or from any other amount, so
''' setting OpeningBalance to 500 leaves Balance at whatever it already held.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property Balance() As Nullable(Of Decimal)
Get
Return _Balance
End Get
Set(ByVal value As Nullable(Of Decimal))
_Balance = value
End Set
End Property

''' <summary>
''' Recorded as a non-null int with no foreign key, so the metadata does not say which table, if
''' any, an EnteredBy value must match.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property EnteredBy() As Nullable(Of Int32)
Get
Return _EnteredBy
End Get
Set(ByVal value As Nullable(Of Int32))
_EnteredBy = value
End Set
End Property

''' <summary>
''' A nullable int, unlike EnteredBy, so Nothing here corresponds to a NULL column value.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property PassedBy() As Nullable(Of Int32)
Get
Return _PassedBy
End Get
Set(ByVal value As Nullable(Of Int32))
_PassedBy = value
End Set
End Property

''' <summary>
''' A non-null varchar of size 20 that declares a default in its metadata. As with SuccessFlag, the
''' field itself starts as Nothing after the parameterless constructor, and strings longer than 20
''' characters are not cut here.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Currency", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:="", IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property Currency() As String
Get
Return _Currency
End Get
Set(ByVal value As String)
_Currency = value
End Set
End Property

''' <summary>
''' A nullable int that is never filled in automatically; it holds only what a caller or the full
''' constructor puts there.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property CreatedBy() As Nullable(Of Int32)
Get
Return _CreatedBy
End Get
Set(ByVal value As Nullable(Of Int32))
_CreatedBy = value
End Set
End Property

''' <summary>
''' A nullable datetime. Creating an instance does not stamp it with the current time; it stays
''' Nothing unless assigned.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
Get
Return _CreatedOn
End Get
Set(ByVal value As Nullable(Of DateTime))
_CreatedOn = value
End Set
End Property

''' <summary>
''' A nullable int. Setting any other property does not update it, so callers that track changes
''' must assign it themselves.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
Get
Return _LastModifiedBy
End Get
Set(ByVal value As Nullable(Of Int32))
_LastModifiedBy = value
End Set
End Property

''' <summary>
''' A nullable datetime. Like LastModifiedBy, it is left untouched by every other setter in this
''' class.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
Get
Return _LastModifiedOn
End Get
Set(ByVal value As Nullable(Of DateTime))
_LastModifiedOn = value
End Set
End Property

''' <summary>
''' Mapped to a char column of size 25, which has a fixed width. SQL char pads shorter values with
''' trailing spaces, so a two-letter value can come back as a 25-character string, and comparisons
''' against stored values must allow for that padding.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Qualification", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")>
Public Overridable Property Qualification() As String
Get
Return _Qualification
End Get
Set(ByVal value As String)
_Qualification = value
End Set
End Property

''' <summary>
''' A fixed-width char column of size 15, so the same trailing-space padding applies as for
''' Qualification. This value is held independently of the numeric AccountNumber.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="AccountNumberForDisplay", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")>
Public Overridable Property AccountNumberForDisplay() As String
Get
Return _AccountNumberForDisplay
End Get
Set(ByVal value As String)
_AccountNumberForDisplay = value
End Set
End Property

''' <summary>
''' A nullable numeric column with precision 5 and scale 2, which fits values up to 999.99. A
''' Decimal with more places, such as 12.345, is held in full here, because the property does not
''' round it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TdsRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
Public Overridable Property TdsRate() As Nullable(Of Decimal)
Get
Return _TdsRate
End Get
Set(ByVal value As Nullable(Of Decimal))
_TdsRate = value
End Set
End Property

''' <summary>
''' The same numeric(5,2) shape as TdsRate, nullable, with no relation to the other rate properties
''' in this class.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="PreClosureIntRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
Public Overridable Property PreClosureIntRate() As Nullable(Of Decimal)
Get
Return _PreClosureIntRate
End Get
Set(ByVal value As Nullable(Of Decimal))
_PreClosureIntRate = value
End Set
End Property

''' <summary>
''' One of three numbered rate columns, each numeric(5,2) and nullable. The class keeps no order
''' among them; for example, InterestRate2 may be lower than InterestRate1.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InterestRate1", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
Public Overridable Property InterestRate1() As Nullable(Of Decimal)
Get
Return _InterestRate1
End Get
Set(ByVal value As Nullable(Of Decimal))
_InterestRate1 = value
End Set
End Property

''' <summary>
''' Shares the numeric(5,2) nullable shape of InterestRate1 and is set independently of it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InterestRate2", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
Public Overridable Property InterestRate2() As Nullable(Of Decimal)
Get
Return _InterestRate2
End Get
Set(ByVal value As Nullable(Of Decimal))
_InterestRate2 = value
End Set
End Property

''' <summary>
''' The third numbered rate, with the same numeric(5,2) shape. Nothing in this class requires it to
''' be set when the first two are.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InterestRate3", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
Public Overridable Property InterestRate3() As Nullable(Of Decimal)
Get
Return _InterestRate3
End Get
Set(ByVal value As Nullable(Of Decimal))
_InterestRate3 = value
End Set
End Property

''' <summary>
''' Another numeric(5,2) nullable rate, kept apart from the three numbered ones and from
''' PreClosureIntRate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="IndInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
Public Overridable Property IndInterestRate() As Nullable(Of Decimal)
Get
Return _IndInterestRate
End Get
Set(ByVal value As Nullable(Of Decimal))
_IndInterestRate = value
End Set
End Property

''' <summary>
''' A nullable int with no foreign key recorded, unlike IntroducerId, so the metadata does not name
''' which table a LinkAccountId refers to.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LinkAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LinkAccountId() As Nullable(Of Int32)
Get
Return _LinkAccountId
End Get
Set(ByVal value As Nullable(Of Int32))
_LinkAccountId = value
End Set
End Property

''' <summary>
''' A nullable int with no foreign key recorded. It is not tied to IsFlexi in this class, so it may
''' hold a value while IsFlexi is False or Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="FlexiAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property FlexiAccountId() As Nullable(Of Int32)
Get
Return _FlexiAccountId
End Get
Set(ByVal value As Nullable(Of Int32))
_FlexiAccountId = value
End Set
End Property

''' <summary>
''' A nullable bit whose metadata declares a default of 0, that is False. The field still starts as
''' Nothing, and setting it to True does not require any of the Flexi amount properties to be
''' filled.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsFlexi", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property IsFlexi() As Nullable(Of Boolean)
Get
Return _IsFlexi
End Get
Set(ByVal value As Nullable(Of Boolean))
_IsFlexi = value
End Set
End Property

''' <summary>
''' A nullable int with no range recorded, so zero or negative unit counts are accepted.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="FlexiNoOfUnit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property FlexiNoOfUnit() As Nullable(Of Int32)
Get
Return _FlexiNoOfUnit
End Get
Set(ByVal value As Nullable(Of Int32))
_FlexiNoOfUnit = value
End Set
End Property

''' <summary>
''' A nullable money value per unit, held as given and not recalculated from FlexiAmount.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="FlexiUnitValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property FlexiUnitValue() As Nullable(Of Decimal)
Get
Return _FlexiUnitValue
End Get
Set(ByVal value As Nullable(Of Decimal))
_FlexiUnitValue = value
End Set
End Property

''' <summary>
''' A nullable money amount that is not computed from FlexiNoOfUnit times FlexiUnitValue; for
''' example, 4 units at 250 do not set it to 1000, which a caller must do if the three are to agree.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="FlexiAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property FlexiAmount() As Nullable(Of Decimal)
Get
Return _FlexiAmount
End Get
Set(ByVal value As Nullable(Of Decimal))
_FlexiAmount = value
End Set
End Property

''' <summary>
''' A nullable money amount. It is never compared with FlexiAmount here, so a minimum above the
''' amount is held without error.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="FlexiMinAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property FlexiMinAmount() As Nullable(Of Decimal)
Get
Return _FlexiMinAmount
End Get
Set(ByVal value As Nullable(Of Decimal))
_FlexiMinAmount = value
End Set
End Property

''' <summary>
''' A nullable int with no foreign key recorded, set independently of TargetBranchListId.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TargetBankListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property TargetBankListId() As Nullable(Of Int32)
Get
Return _TargetBankListId
End Get
Set(ByVal value As Nullable(Of Int32))
_TargetBankListId = value
End Set
End Property

''' <summary>
''' A nullable int with no foreign key recorded. Nothing in this class checks it against
''' TargetBankListId.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TargetBranchListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property TargetBranchListId() As Nullable(Of Int32)
Get
Return _TargetBranchListId
End Get
Set(ByVal value As Nullable(Of Int32))
_TargetBranchListId = value
End Set
End Property

''' <summary>
''' The property name and the ColumnName string both keep this exact lower-case spelling, so
''' renaming either one breaks the match between them. The column is a nullable int with no foreign
''' key recorded.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="npatypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property npatypeId() As Nullable(Of Int32)
Get
Return _npatypeId
End Get
Set(ByVal value As Nullable(Of Int32))
_npatypeId = value
End Set
End Property

''' <summary>
''' Named agentId in the same lower-case style as its column. It is a nullable int with no foreign
''' key recorded, so any value or Nothing is stored.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="agentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property agentId() As Nullable(Of Int32)
Get
Return _agentId
End Get
Set(ByVal value As Nullable(Of Int32))
_agentId = value
End Set
End Property

''' <summary>
''' A nullable int with no foreign key recorded.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DeviceMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property DeviceMasterId() As Nullable(Of Int32)
Get
Return _DeviceMasterId
End Get
Set(ByVal value As Nullable(Of Int32))
_DeviceMasterId = value
End Set
End Property

''' <summary>
''' The column name keeps the lower-case "d" of LastTransactiondate, matching the property. It is a
''' nullable datetime that no other setter updates.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastTransactiondate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LastTransactiondate() As Nullable(Of DateTime)
Get
Return _LastTransactiondate
End Get
Set(ByVal value As Nullable(Of DateTime))
_LastTransactiondate = value
End Set
End Property

''' <summary>
''' A nullable bit with no declared default, unlike IsFlexi. An unset value therefore stays Nothing
''' in both the field and the metadata, and callers must decide how to treat Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsAllowRenewal", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property IsAllowRenewal() As Nullable(Of Boolean)
Get
Return _IsAllowRenewal
End Get
Set(ByVal value As Nullable(Of Boolean))
_IsAllowRenewal = value
End Set
End Property

#End Region

End Class
End Namespace
