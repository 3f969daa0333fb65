' Represents one transaction record as a mutable object whose 36 columns are each held in a
' private nullable field and exposed through a matching Overridable property. Each property
' carries an AdDbColumnInfoAttribute giving the column name, database type, size, nullability and
' key flags. Nothing in this class reads that metadata. A record is filled in one of two ways: the
' parameterless constructor followed by setters, or the full constructor, which assigns every
' field in declaration order. The getters and setters only read and write their field, with no
' validation, conversion, length check or change notification. Option Strict Off lets this file
' use implicit narrowing conversions and late binding.
Option Strict Off
Namespace Model
''' <summary>
''' Inherits AdEntity, and every property is Overridable, so a derived class can wrap any column's
''' get or set. Ten columns are declared with AllowDbNull false: TransactionId, TransactionType,
''' TransactionAmount, ModeOfTransactionCode, TransactionDescriptionId, EnteredBy, PassFlag,
''' OrgElementId, AccountHeadId and baseAccountHeadId. In memory each of them can still be Nothing
''' until it is assigned.
''' </summary>
Public Class x_Transaction
    Inherits AdEntity
#Region "Constructors"
    ''' <summary>
    ''' Leaves every Nullable field without a value and every String field as Nothing, including the
    ''' ten non-null columns. A caller using this constructor must set at least those properties
    ''' before the object represents a complete row.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Takes all 36 column values by position, in the same order the properties are declared. Many
    ''' neighbouring parameters share the type Nullable(Of Int32), for example accountid and
    ''' batchnumber, or orgelementid, accountheadid and cashierid. Passing two of them in swapped
    ''' order therefore compiles and silently stores values in the wrong columns. Naming the
    ''' arguments at the call site avoids that.
    ''' </summary>
    Public Sub New(
                  ByVal transactionid As System.Nullable(Of Int32) _
                , ByVal accountid As System.Nullable(Of Int32) _
                , ByVal tokennumber As String _
                , ByVal slipnumber As String _
                , ByVal batchnumber As System.Nullable(Of Int32) _
                , ByVal transactiondate As System.Nullable(Of DateTime) _
                , ByVal transactiontype As System.Nullable(Of Int32) _
                , ByVal transactionamount As System.Nullable(Of Decimal) _
                , ByVal modeoftransactioncode As System.Nullable(Of Int32) _
                , ByVal transactiondescriptionid As System.Nullable(Of Int32) _
                , ByVal remarks As String _
                , ByVal enteredby As System.Nullable(Of Int32) _
                , ByVal passflag As System.Nullable(Of Int32) _
                , ByVal contratransactionnumber As System.Nullable(Of Int32) _
                , ByVal chequenumber As System.Nullable(Of Int32) _
                , ByVal chequedate As System.Nullable(Of DateTime) _
                , ByVal chequepaidto As String _
                , ByVal orgelementid As System.Nullable(Of Int32) _
                , ByVal accountheadid As System.Nullable(Of Int32) _
                , ByVal cashierid As System.Nullable(Of Int32) _
                , ByVal createdby As System.Nullable(Of Int32) _
                , ByVal createdon As System.Nullable(Of DateTime) _
                , ByVal lastmodifiedby As System.Nullable(Of Int32) _
                , ByVal lastmodifiedon As System.Nullable(Of DateTime) _
                , ByVal baseaccountheadid As System.Nullable(Of Int32) _
                , ByVal source As System.Nullable(Of Int32) _
                , ByVal instrumenttypeid As System.Nullable(Of Int32) _
                , ByVal instrumentid As System.Nullable(Of Int32) _
                , ByVal otherreceivableid As System.Nullable(Of Int32) _
                , ByVal agentclientid As System.Nullable(Of Int32) _
                , ByVal guid As System.Nullable(Of System.Guid) _
                , ByVal currencycode As String _
                , ByVal conversionfactor As System.Nullable(Of Decimal) _
                , ByVal yearendcashbookmode As System.Nullable(Of Int32) _
                , ByVal traceinfo As String _
                , ByVal currencyamount As System.Nullable(Of Decimal) _
                )
        ' Assigns straight to the backing fields rather than through the properties. Any setter
        ' override in a derived class is therefore not run while this constructor fills the
        ' object.
        Me._TransactionId = transactionid
        Me._AccountId = accountid
        Me._TokenNumber = tokennumber
        Me._SlipNumber = slipnumber
        Me._BatchNumber = batchnumber
        Me._TransactionDate = transactiondate
        Me._TransactionType = transactiontype
        Me._TransactionAmount = transactionamount
        Me._ModeOfTransactionCode = modeoftransactioncode
        Me._TransactionDescriptionId = transactiondescriptionid
        Me._Remarks = remarks
        Me._EnteredBy = enteredby
        Me._PassFlag = passflag
        Me._ContraTransactionNumber = contratransactionnumber
        Me._ChequeNumber = chequenumber
        Me._ChequeDate = chequedate
        Me._ChequePaidTo = chequepaidto
        Me._OrgElementId = orgelementid
        Me._AccountHeadId = accountheadid
        Me._CashierId = cashierid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        ' The field and column keep the lowercase leading letter of baseAccountHeadId. Unlike its
        ' neighbour AccountHeadId, the name does not follow the capitalised pattern of the other
        ' columns.
        Me._baseAccountHeadId = baseaccountheadid
        Me._Source = source
        Me._InstrumentTypeId = instrumenttypeid
        Me._InstrumentId = instrumentid
        Me._OtherReceivableId = otherreceivableid
        Me._AgentClientId = agentclientid
        ' The guid argument is stored as given. Passing Nothing leaves GUID without a value,
        ' because the constructor does not create a new Guid.
        Me._GUID = guid
        Me._CurrencyCode = currencycode
        Me._ConversionFactor = conversionfactor
        Me._YearEndCashBookMode = yearendcashbookmode
        Me._TraceInfo = traceinfo
        ' This is the last of the 36 one-to-one assignments. Adding a column means adding a
        ' parameter here, an assignment, a field and a property. Existing positional calls to this
        ' constructor must then be updated as well.
        Me._CurrencyAmount = currencyamount
    End Sub
#End Region 
#Region "Properties"
	''' <summary>
	''' Holds the row's identity value. The attribute below marks this column as primary key,
	''' identity, auto-increment, read-only and not null. A newly built object therefore normally
	''' carries no value here until one is assigned from outside.
	''' </summary>
	Private _TransactionId as System.Nullable(Of Int32)
	''' <summary>
	''' IsReadOnly true and IsIdentity true are declarations only. They do not stop the setter below
	''' from writing the field.
	''' </summary>
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="TransactionId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=true, _
		IsAutoIncrement:=true, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=true, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=true, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property TransactionId() As System.Nullable(Of Int32)
		Get
			Return Me._TransactionId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			' Accepts any Int32, or Nothing, even though the column is flagged read-only. Whatever
			' writes rows from this object decides whether this value is sent.
			Me._TransactionId = value
		End Set
	End Property

	''' <summary>
	''' Declared as a nullable int with IsForeignKey false. This class holds only the number and no
	''' linked account object.
	''' </summary>
	Private _AccountId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="AccountId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property AccountId() As System.Nullable(Of Int32)
		Get
			Return Me._AccountId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._AccountId = value
		End Set
	End Property

	''' <summary>
	''' The column is declared as a varchar of size 12, but the setter checks no length. A
	''' 13-character token is kept in memory unchanged, and only the storage layer can reject or cut
	''' it.
	''' </summary>
	Private _TokenNumber as String
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="TokenNumber", _
		ColumnOrdinal:=0, _
		ColumnSize:=12, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar" _
	)> _
	Public Overridable Property TokenNumber() As String
		Get
			Return Me._TokenNumber
		End Get
		Set(ByVal value As String)
			Me._TokenNumber = value
		End Set
	End Property

	''' <summary>
	''' Same shape as TokenNumber: a nullable varchar declared with size 12 and no length check in
	''' the setter.
	''' </summary>
	Private _SlipNumber as String
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="SlipNumber", _
		ColumnOrdinal:=0, _
		ColumnSize:=12, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar" _
	)> _
	Public Overridable Property SlipNumber() As String
		Get
			Return Me._SlipNumber
		End Get
		Set(ByVal value As String)
			Me._SlipNumber = value
		End Set
	End Property

	''' <summary>
	''' A plain nullable int with no default declared. Nothing here assigns batch numbers.
	''' </summary>
	Private _BatchNumber as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="BatchNumber", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property BatchNumber() As System.Nullable(Of Int32)
		Get
			Return Me._BatchNumber
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._BatchNumber = value
		End Set
	End Property

	''' <summary>
	''' Declared as a SQL datetime, which has a narrower range and coarser time precision than .NET
	''' DateTime. A value such as DateTime.MinValue can be held in this property but lies outside
	''' SqlDateTime's range.
	''' </summary>
	Private _TransactionDate as System.Nullable(Of DateTime)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="TransactionDate", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.DateTime), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		CoreDbType:="datetime" _
	)> _
	Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
		Get
			Return Me._TransactionDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			Me._TransactionDate = value
		End Set
	End Property

	''' <summary>
	''' Declared not null with no default, so each stored row needs a value. The meaning of each
	''' integer code is not defined in this class.
	''' </summary>
	Private _TransactionType as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="TransactionType", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property TransactionType() As System.Nullable(Of Int32)
		Get
			Return Me._TransactionType
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._TransactionType = value
		End Set
	End Property

	''' <summary>
	''' Declared as SQL money with SqlMoney as the provider type, and AllowDbNull false. Money keeps
	''' four decimal places, while .NET Decimal keeps more. For example, 10.123456 held here has
	''' more fractional digits than the column stores.
	''' </summary>
	Private _TransactionAmount as System.Nullable(Of Decimal)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Decimal, _
		ColumnDescription:="", _
		ColumnName:="TransactionAmount", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Decimal), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=19, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
		CoreDbType:="money" _
	)> _
	Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._TransactionAmount
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			Me._TransactionAmount = value
		End Set
	End Property

	''' <summary>
	''' Declared not null with no default. Like TransactionType, it is an integer code whose values
	''' are not listed in this class.
	''' </summary>
	Private _ModeOfTransactionCode as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="ModeOfTransactionCode", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of Int32)
		Get
			Return Me._ModeOfTransactionCode
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._ModeOfTransactionCode = value
		End Set
	End Property

	''' <summary>
	''' Declared not null and stored as an int. The description itself lives elsewhere and is
	''' referred to only by this id.
	''' </summary>
	Private _TransactionDescriptionId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="TransactionDescriptionId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Int32)
		Get
			Return Me._TransactionDescriptionId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._TransactionDescriptionId = value
		End Set
	End Property

	''' <summary>
	''' Free text declared as a varchar of size 1000. Like the other string columns, the setter
	''' accepts any length.
	''' </summary>
	Private _Remarks as String
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="Remarks", _
		ColumnOrdinal:=0, _
		ColumnSize:=1000, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar" _
	)> _
	Public Overridable Property Remarks() As String
		Get
			Return Me._Remarks
		End Get
		Set(ByVal value As String)
			Me._Remarks = value
		End Set
	End Property

	''' <summary>
	''' Declared not null, unlike CreatedBy and LastModifiedBy, which are nullable. A row needs
	''' EnteredBy even when the audit columns are left empty.
	''' </summary>
	Private _EnteredBy as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="EnteredBy", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property EnteredBy() As System.Nullable(Of Int32)
		Get
			Return Me._EnteredBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._EnteredBy = value
		End Set
	End Property

	''' <summary>
	''' Declared not null, with HasDefaultValue true and a declared default of 0. The field itself
	''' still starts with no value. The declared default applies only if whatever writes the row
	''' omits this column or fills it from the attribute.
	''' </summary>
	Private _PassFlag as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="PassFlag", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=true, _
		DefaultValue:=CInt(0), _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property PassFlag() As System.Nullable(Of Int32)
		Get
			Return Me._PassFlag
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._PassFlag = value
		End Set
	End Property

	''' <summary>
	''' A nullable int kept as a plain number. The link between this row and any other transaction
	''' is not followed or checked in this class.
	''' </summary>
	Private _ContraTransactionNumber as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="ContraTransactionNumber", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property ContraTransactionNumber() As System.Nullable(Of Int32)
		Get
			Return Me._ContraTransactionNumber
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._ContraTransactionNumber = value
		End Set
	End Property

	''' <summary>
	''' Stored as Int32 rather than as text. A cheque number entered as "000123" becomes 123 and
	''' loses its leading zeros. Numbers above Int32.MaxValue cannot be held.
	''' </summary>
	Private _ChequeNumber as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="ChequeNumber", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property ChequeNumber() As System.Nullable(Of Int32)
		Get
			Return Me._ChequeNumber
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._ChequeNumber = value
		End Set
	End Property

	''' <summary>
	''' Declared as a nullable SQL datetime. It is independent of TransactionDate, and nothing here
	''' relates the two.
	''' </summary>
	Private _ChequeDate as System.Nullable(Of DateTime)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="ChequeDate", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.DateTime), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		CoreDbType:="datetime" _
	)> _
	Public Overridable Property ChequeDate() As System.Nullable(Of DateTime)
		Get
			Return Me._ChequeDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			Me._ChequeDate = value
		End Set
	End Property

	''' <summary>
	''' A nullable varchar declared with size 50. A payee name longer than 50 characters is kept in
	''' memory without complaint.
	''' </summary>
	Private _ChequePaidTo as String
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="ChequePaidTo", _
		ColumnOrdinal:=0, _
		ColumnSize:=50, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar" _
	)> _
	Public Overridable Property ChequePaidTo() As String
		Get
			Return Me._ChequePaidTo
		End Get
		Set(ByVal value As String)
			Me._ChequePaidTo = value
		End Set
	End Property

	''' <summary>
	''' Declared not null with no default, so a value must be supplied before a row built from this
	''' object is complete.
	''' </summary>
	Private _OrgElementId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="OrgElementId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
		Get
			Return Me._OrgElementId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._OrgElementId = value
		End Set
	End Property

	''' <summary>
	''' Declared not null. It sits beside baseAccountHeadId, which is also not null, and both are
	''' independent Int32 values with no rule between them here.
	''' </summary>
	Private _AccountHeadId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="AccountHeadId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
		Get
			Return Me._AccountHeadId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._AccountHeadId = value
		End Set
	End Property

	''' <summary>
	''' A nullable int, so a transaction can carry no cashier.
	''' </summary>
	Private _CashierId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="CashierId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property CashierId() As System.Nullable(Of Int32)
		Get
			Return Me._CashierId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._CashierId = value
		End Set
	End Property

	''' <summary>
	''' A nullable audit column. This class never fills it automatically, so it holds only what the
	''' caller or the full constructor supplies.
	''' </summary>
	Private _CreatedBy as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="CreatedBy", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' Like CreatedBy, not set automatically. It is a nullable datetime with the same SqlDateTime
	''' range limits as TransactionDate.
	''' </summary>
	Private _CreatedOn as System.Nullable(Of DateTime)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="CreatedOn", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.DateTime), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		CoreDbType:="datetime" _
	)> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			Me._CreatedOn = value
		End Set
	End Property

	''' <summary>
	''' An audit field paired with LastModifiedOn. Nothing here updates either one when another
	''' property changes.
	''' </summary>
	Private _LastModifiedBy as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="LastModifiedBy", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Stays as supplied. No setter in this class refreshes it when other properties are written.
	''' </summary>
	Private _LastModifiedOn as System.Nullable(Of DateTime)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="LastModifiedOn", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.DateTime), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		CoreDbType:="datetime" _
	)> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			Me._LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' Declared not null with no default. The lowercase name must be used exactly as written,
	''' because the property name and ColumnName match it.
	''' </summary>
	Private _baseAccountHeadId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="baseAccountHeadId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=false, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property baseAccountHeadId() As System.Nullable(Of Int32)
		Get
			Return Me._baseAccountHeadId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._baseAccountHeadId = value
		End Set
	End Property

	''' <summary>
	''' Nullable, but declared with a default of 0. A row written without this value can end up as 0
	''' rather than null, depending on the writer.
	''' </summary>
	Private _Source as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="Source", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=true, _
		DefaultValue:=CInt(0), _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property Source() As System.Nullable(Of Int32)
		Get
			Return Me._Source
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._Source = value
		End Set
	End Property

	''' <summary>
	''' A nullable int id, paired with InstrumentId below. No rule in this class ties the two
	''' together.
	''' </summary>
	Private _InstrumentTypeId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="InstrumentTypeId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property InstrumentTypeId() As System.Nullable(Of Int32)
		Get
			Return Me._InstrumentTypeId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._InstrumentTypeId = value
		End Set
	End Property

	''' <summary>
	''' A nullable int. It is independent of ChequeNumber even though both describe a payment
	''' instrument.
	''' </summary>
	Private _InstrumentId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="InstrumentId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property InstrumentId() As System.Nullable(Of Int32)
		Get
			Return Me._InstrumentId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._InstrumentId = value
		End Set
	End Property

	''' <summary>
	''' A nullable int id with no foreign-key declaration in its attribute.
	''' </summary>
	Private _OtherReceivableId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="OtherReceivableId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property OtherReceivableId() As System.Nullable(Of Int32)
		Get
			Return Me._OtherReceivableId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._OtherReceivableId = value
		End Set
	End Property

	''' <summary>
	''' A nullable int id with IsForeignKey false, so only the number is held.
	''' </summary>
	Private _AgentClientId as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="AgentClientId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property AgentClientId() As System.Nullable(Of Int32)
		Get
			Return Me._AgentClientId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._AgentClientId = value
		End Set
	End Property

	''' <summary>
	''' A nullable uniqueidentifier. The property does not create a Guid, so it stays empty unless
	''' one is assigned.
	''' </summary>
	Private _GUID as System.Nullable(Of System.Guid)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Guid, _
		ColumnDescription:="", _
		ColumnName:="GUID", _
		ColumnOrdinal:=0, _
		ColumnSize:=16, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Guid), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=true, _
		DefaultValue:=CInt(0), _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid), _
		CoreDbType:="uniqueidentifier" _
	)> _
	Public Overridable Property GUID() As System.Nullable(Of System.Guid)
		Get
			Return Me._GUID
		End Get
		Set(ByVal value As System.Nullable(Of System.Guid))
			Me._GUID = value
		End Set
	End Property

	''' <summary>
	''' A nullable varchar declared with size 50. No format is enforced on the code held here.
	''' </summary>
	Private _CurrencyCode as String
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="CurrencyCode", _
		ColumnOrdinal:=0, _
		ColumnSize:=50, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar" _
	)> _
	Public Overridable Property CurrencyCode() As String
		Get
			Return Me._CurrencyCode
		End Get
		Set(ByVal value As String)
			Me._CurrencyCode = value
		End Set
	End Property

	''' <summary>
	''' Declared as a SQL decimal with precision 38 and scale 10. A factor of 1.23456789012 has
	''' twelve fractional digits, two more than the column declares.
	''' </summary>
	Private _ConversionFactor as System.Nullable(Of Decimal)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Decimal, _
		ColumnDescription:="", _
		ColumnName:="ConversionFactor", _
		ColumnOrdinal:=0, _
		ColumnSize:=17, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Decimal), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=38, _
		NumericScale:=10, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
		CoreDbType:="decimal" _
	)> _
	Public Overridable Property ConversionFactor() As System.Nullable(Of Decimal)
		Get
			Return Me._ConversionFactor
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			Me._ConversionFactor = value
		End Set
	End Property

	''' <summary>
	''' A nullable int. Its values are not interpreted in this class.
	''' </summary>
	Private _YearEndCashBookMode as System.Nullable(Of Int32)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="YearEndCashBookMode", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int" _
	)> _
	Public Overridable Property YearEndCashBookMode() As System.Nullable(Of Int32)
		Get
			Return Me._YearEndCashBookMode
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			Me._YearEndCashBookMode = value
		End Set
	End Property

	''' <summary>
	''' Free text declared as a varchar of size 1000, with no length check in the setter.
	''' </summary>
	Private _TraceInfo as String
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="TraceInfo", _
		ColumnOrdinal:=0, _
		ColumnSize:=1000, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar" _
	)> _
	Public Overridable Property TraceInfo() As String
		Get
			Return Me._TraceInfo
		End Get
		Set(ByVal value As String)
			Me._TraceInfo = value
		End Set
	End Property

	''' <summary>
	''' Declared as nullable money, unlike TransactionAmount, which is not null. This class does not
	''' compute it from TransactionAmount or ConversionFactor.
	''' </summary>
	Private _CurrencyAmount as System.Nullable(Of Decimal)
	<AdDbColumnInfoAttribute( _
		DbType:= System.Data.DbType.Decimal, _
		ColumnDescription:="", _
		ColumnName:="CurrencyAmount", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=false, _
		IsKey:=false, _
		AllowDbNull:=true, _
		IsIdentity:=false, _
		IsAutoIncrement:=false, _
		DataTypeName:=nothing, _
		DataType:=GetType(System.Decimal), _
		IsPrimaryKey:=false, _
		HasDefaultValue:=false, _
		DefaultValue:=Nothing, _
		IsReadOnly:=false, _
		IsForeignKey:=false, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=19, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
		CoreDbType:="money" _
	)> _
	Public Overridable Property CurrencyAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._CurrencyAmount
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			' Like every setter here, it overwrites the field with no check, so Nothing or any
			' Decimal is accepted.
			Me._CurrencyAmount = value
		End Set
	End Property
#End Region 
End Class
End Namespace
