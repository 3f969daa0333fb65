' Holds one row of the hd_lc_history table as an in-memory object that derives from AdEntity.
' There are forty private backing fields and one public property per field, and each property
' carries an AdDbColumnInfoAttribute recording the column name, DbType, provider type, size,
' nullability and key role. Data gets in through one of two paths: the all-fields constructor,
' which writes the backing fields directly, or the empty constructor followed by the property
' setters. Data comes out through the getters. Each getter returns its field and each setter
' overwrites it, so no attribute rule (non-null, size, read-only, identity) is checked by the code
' in this class.
Imports System.Data
Imports System.Data.SqlTypes

Namespace Model
''' <summary>
'''  The object model class for mapping to table: hd_lc_history
''' </summary>
Public  Class hd_lc_history
	Inherits AdEntity


    #Region "Class Level Variable Declaration"
	''' <summary>
	''' Backing field for the identity key. A Nullable(Of Int32) left unassigned has HasValue False,
	''' so an object made with the empty constructor carries no key until one is assigned.
	''' </summary>
	Private _LCHistoryId As System.Nullable(Of Int32)
	''' <summary>
	''' Backing field for the parent link. The LCApplicationId attribute names
	''' hd_lc_application.LCApplicationId as the referenced column, but nothing here checks that the
	''' parent row exists.
	''' </summary>
	Private _LCApplicationId As System.Nullable(Of Int32)
	Private _LCReferenceNo As String
	Private _ApplicantName As String
	Private _ApplicantAddrLine1 As String
	Private _ApplicantAddrLine2 As String
	Private _ApplicantAddrLine3 As String
	Private _BeneficiaryName As String
	Private _BeneficiaryAddrLine1 As String
	Private _BeneficiaryAddrLine2 As String
	Private _BeneficiaryAddrLine3 As String
	''' <summary>
	''' Money-typed columns (Amount, UnitPrice, ConfirmationCharges) are held as Nullable(Of
	''' Decimal), so Nothing and 0D are distinct states a caller can test with HasValue.
	''' </summary>
	Private _Amount As System.Nullable(Of Decimal)
	Private _Specification As String
	Private _UnitPrice As System.Nullable(Of Decimal)
	Private _Quantity As System.Nullable(Of Int32)
	Private _LCExpiryDate As System.Nullable(Of DateTime)
	Private _LCPeriod As System.Nullable(Of Int32)
	Private _DeliveryDate As System.Nullable(Of DateTime)
	Private _DispatchFor As String
	Private _DispatchOn As System.Nullable(Of DateTime)
	Private _Consignee As String
	Private _UltimateConsignee As String
	Private _ConfirmationCharges As System.Nullable(Of Decimal)
	Private _Remarks As String
	''' <summary>
	''' Nullable(Of Boolean) gives three states (Nothing, True, False), even though the PassFlag
	''' attribute records the column as not nullable.
	''' </summary>
	Private _PassFlag As System.Nullable(Of Boolean)
	Private _AuthorizedBy As System.Nullable(Of Int32)
	Private _EnteredBy As System.Nullable(Of Int32)
	''' <summary>
	''' LCClose and LCClosingDate are stored independently. Setting one does not set or clear the
	''' other.
	''' </summary>
	Private _LCClose As System.Nullable(Of Boolean)
	Private _LCClosingDate As System.Nullable(Of DateTime)
	Private _LCDate As System.Nullable(Of DateTime)
	Private _CreatedBy As System.Nullable(Of Int32)
	Private _CreatedOn As System.Nullable(Of DateTime)
	Private _LastModifyBy As System.Nullable(Of Int32)
	Private _LastModifiedOn As System.Nullable(Of DateTime)
	Private _LcTypeId As System.Nullable(Of Int32)
	Private _LcDescription As String
	Private _LcStatus As System.Nullable(Of Int32)
	Private _PlaceOfExpiry As String
	Private _CurrencyCode As String
	''' <summary>
	''' Last backing field. Its position matches the last constructor parameter and the last
	''' property, an ordering kept throughout the file.
	''' </summary>
	Private _LCHistoryDate As System.Nullable(Of DateTime)
	#End Region
	
	'Empty constructor
	Public Sub New()
	End Sub


	
	'Constructor with all fields
	
	Public Sub New  ( ByVal lchistoryid As System.Nullable(Of Int32),ByVal lcapplicationid As System.Nullable(Of Int32),ByVal lcreferenceno As String,ByVal applicantname As String,ByVal applicantaddrline1 As String,ByVal applicantaddrline2 As String,ByVal applicantaddrline3 As String,ByVal beneficiaryname As String,ByVal beneficiaryaddrline1 As String,ByVal beneficiaryaddrline2 As String,ByVal beneficiaryaddrline3 As String,ByVal amount As System.Nullable(Of Decimal),ByVal specification As String,ByVal unitprice As System.Nullable(Of Decimal),ByVal quantity As System.Nullable(Of Int32),ByVal lcexpirydate As System.Nullable(Of DateTime),ByVal lcperiod As System.Nullable(Of Int32),ByVal deliverydate As System.Nullable(Of DateTime),ByVal dispatchfor As String,ByVal dispatchon As System.Nullable(Of DateTime),ByVal consignee As String,ByVal ultimateconsignee As String,ByVal confirmationcharges As System.Nullable(Of Decimal),ByVal remarks As String,ByVal passflag As System.Nullable(Of Boolean),ByVal authorizedby As System.Nullable(Of Int32),ByVal enteredby As System.Nullable(Of Int32),ByVal lcclose As System.Nullable(Of Boolean),ByVal lcclosingdate As System.Nullable(Of DateTime),ByVal lcdate As System.Nullable(Of DateTime),ByVal createdby As System.Nullable(Of Int32),ByVal createdon As System.Nullable(Of DateTime),ByVal lastmodifyby As System.Nullable(Of Int32),ByVal lastmodifiedon As System.Nullable(Of DateTime),ByVal lctypeid As System.Nullable(Of Int32),ByVal lcdescription As String,ByVal lcstatus As System.Nullable(Of Int32),ByVal placeofexpiry As String,ByVal currencycode As String,ByVal lchistorydate As System.Nullable(Of DateTime)) 
		' The assignments target the underscore fields rather than the Overridable properties. A
		' derived class that overrides a setter therefore does not see these values pass through
		' it, and no setter logic runs during construction.
		With Me
		' Values are matched to fields purely by parameter position. Many neighbouring parameters
		' share a type: nine strings run from lcreferenceno to beneficiaryaddrline3. A caller that
		' swaps, say, applicantaddrline1 and beneficiaryaddrline1 still compiles and silently
		' stores the addresses in the wrong columns.
		._LCHistoryId = lchistoryid
		._LCApplicationId = lcapplicationid
		._LCReferenceNo = lcreferenceno
		._ApplicantName = applicantname
		._ApplicantAddrLine1 = applicantaddrline1
		._ApplicantAddrLine2 = applicantaddrline2
		._ApplicantAddrLine3 = applicantaddrline3
		._BeneficiaryName = beneficiaryname
		._BeneficiaryAddrLine1 = beneficiaryaddrline1
		._BeneficiaryAddrLine2 = beneficiaryaddrline2
		._BeneficiaryAddrLine3 = beneficiaryaddrline3
		' Passing Nothing for amount leaves Amount.HasValue False rather than zero. Passing 0D
		' stores a real zero.
		._Amount = amount
		._Specification = specification
		._UnitPrice = unitprice
		._Quantity = quantity
		._LCExpiryDate = lcexpirydate
		' lcperiod and lcexpirydate are copied as given. The constructor does not derive one from
		' the other or from lcdate.
		._LCPeriod = lcperiod
		._DeliveryDate = deliverydate
		._DispatchFor = dispatchfor
		._DispatchOn = dispatchon
		._Consignee = consignee
		._UltimateConsignee = ultimateconsignee
		._ConfirmationCharges = confirmationcharges
		._Remarks = remarks
		' A Nothing passflag is accepted here even though the PassFlag attribute records
		' AllowDbNull False.
		._PassFlag = passflag
		._AuthorizedBy = authorizedby
		._EnteredBy = enteredby
		._LCClose = lcclose
		._LCClosingDate = lcclosingdate
		._LCDate = lcdate
		' The audit values createdby, createdon, lastmodifyby and lastmodifiedon are taken from
		' the caller. The constructor does not stamp the current time or user.
		._CreatedBy = createdby
		._CreatedOn = createdon
		._LastModifyBy = lastmodifyby
		._LastModifiedOn = lastmodifiedon
		._LcTypeId = lctypeid
		._LcDescription = lcdescription
		._LcStatus = lcstatus
		._PlaceOfExpiry = placeofexpiry
		._CurrencyCode = currencycode
		' The assignment order mirrors the parameter list. Adding a column means extending the
		' field list, the parameter list and this block together so that positions stay aligned.
		._LCHistoryDate = lchistorydate
	
		End With
	End Sub
	
	
	#Region "Public Properties"
	
	''' <summary>
	''' The attribute marks this column as primary key, identity, auto-increment and read-only. It
	''' is also not nullable (AllowDbNull False), yet the property type is nullable and the setter
	''' below accepts any value.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="LCHistoryId", _
	AllowDbNull:=False, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=True, _
	IsIdentity:=True, _
	IsAutoIncrement:=True, _
	IsReadOnly:=True, _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property LCHistoryId() As System.Nullable(Of Int32)
		Get
			Return _LCHistoryId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			' The setter overwrites the key unconditionally. Nothing here blocks a change after
			' the value has been assigned.
			_LCHistoryId = value
		End Set
	End Property
	
	''' <summary>
	''' This is the foreign key to hd_lc_application, with IsForeignKey True and FkColumnName
	''' LCApplicationId. IsKey stays False, so it is not part of this table's own key.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="LCApplicationId", _
	AllowDbNull:=False, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=True, _
	FkColumnName:="LCApplicationId", _
	FkTableName:="hd_lc_application" , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property LCApplicationId() As System.Nullable(Of Int32)
		Get
			Return _LCApplicationId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_LCApplicationId = value
		End Set
	End Property
	
	''' <summary>
	''' A non-null varchar column with recorded ColumnSize 100. The setter does not trim or check
	''' length, so a 120-character string is held in full by this object.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="LCReferenceNo", _
	AllowDbNull:=False, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property LCReferenceNo() As String
		Get
			Return _LCReferenceNo
		End Get
		Set(ByVal value As String)
			_LCReferenceNo = value
		End Set
	End Property
	
	''' <summary>
	''' A non-null varchar(250) applicant name. Because the property is a plain String, Nothing can
	''' still be assigned despite AllowDbNull False.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="ApplicantName", _
	AllowDbNull:=False, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=250, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property ApplicantName() As String
		Get
			Return _ApplicantName
		End Get
		Set(ByVal value As String)
			_ApplicantName = value
		End Set
	End Property
	
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="ApplicantAddrLine1", _
	AllowDbNull:=False, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property ApplicantAddrLine1() As String
		Get
			Return _ApplicantAddrLine1
		End Get
		Set(ByVal value As String)
			_ApplicantAddrLine1 = value
		End Set
	End Property
	
	''' <summary>
	''' An optional address line. The attribute flips AllowDbNull to True, so Nothing is an expected
	''' value here.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="ApplicantAddrLine2", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property ApplicantAddrLine2() As String
		Get
			Return _ApplicantAddrLine2
		End Get
		Set(ByVal value As String)
			_ApplicantAddrLine2 = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable third applicant address line, recorded with ColumnSize 100 like the other address
	''' lines.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="ApplicantAddrLine3", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property ApplicantAddrLine3() As String
		Get
			Return _ApplicantAddrLine3
		End Get
		Set(ByVal value As String)
			_ApplicantAddrLine3 = value
		End Set
	End Property
	
	''' <summary>
	''' The beneficiary name is a non-null varchar with recorded ColumnSize 250, matching
	''' ApplicantName.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="BeneficiaryName", _
	AllowDbNull:=False, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=250, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property BeneficiaryName() As String
		Get
			Return _BeneficiaryName
		End Get
		Set(ByVal value As String)
			_BeneficiaryName = value
		End Set
	End Property
	
	''' <summary>
	''' The first beneficiary address line is recorded as non-null, mirroring ApplicantAddrLine1.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="BeneficiaryAddrLine1", _
	AllowDbNull:=False, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property BeneficiaryAddrLine1() As String
		Get
			Return _BeneficiaryAddrLine1
		End Get
		Set(ByVal value As String)
			_BeneficiaryAddrLine1 = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable second beneficiary address line. Nothing here is kept as Nothing and is not
	''' converted to an empty string.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="BeneficiaryAddrLine2", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property BeneficiaryAddrLine2() As String
		Get
			Return _BeneficiaryAddrLine2
		End Get
		Set(ByVal value As String)
			_BeneficiaryAddrLine2 = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable third beneficiary address line, recorded as varchar with ColumnSize 100.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="BeneficiaryAddrLine3", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property BeneficiaryAddrLine3() As String
		Get
			Return _BeneficiaryAddrLine3
		End Get
		Set(ByVal value As String)
			_BeneficiaryAddrLine3 = value
		End Set
	End Property
	
	''' <summary>
	''' Recorded as a non-null money column with provider type SqlMoney, while the property holds
	''' Nullable(Of Decimal). No code here computes Amount from UnitPrice and Quantity. Setting
	''' UnitPrice 10 and Quantity 5 leaves Amount unchanged.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Decimal, _
	ColumnName:="Amount", _
	AllowDbNull:=False, _
	DataType:=GetType(Decimal), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=19, _
	ColumnSize:=8, _
	CoreDbType:="money",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney))> _
	Public Overridable Property Amount() As System.Nullable(Of Decimal)
		Get
			Return _Amount
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Amount = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar specification text, recorded with ColumnSize 150.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="Specification", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=150, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property Specification() As String
		Get
			Return _Specification
		End Get
		Set(ByVal value As String)
			_Specification = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable money column with the same recorded type details as Amount. It is stored
	''' independently of Amount and Quantity.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Decimal, _
	ColumnName:="UnitPrice", _
	AllowDbNull:=True, _
	DataType:=GetType(Decimal), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=19, _
	ColumnSize:=8, _
	CoreDbType:="money",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney))> _
	Public Overridable Property UnitPrice() As System.Nullable(Of Decimal)
		Get
			Return _UnitPrice
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_UnitPrice = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int column. No range check is applied, so zero or negative quantities pass
	''' through the setter unchanged.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="Quantity", _
	AllowDbNull:=True, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property Quantity() As System.Nullable(Of Int32)
		Get
			Return _Quantity
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_Quantity = value
		End Set
	End Property
	
	''' <summary>
	''' The expiry date is recorded as a non-null datetime with SqlDateTime as the provider type.
	''' Nothing here compares it with LCDate or DeliveryDate, so an expiry earlier than the issue
	''' date is kept as given.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="LCExpiryDate", _
	AllowDbNull:=False, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property LCExpiryDate() As System.Nullable(Of DateTime)
		Get
			Return _LCExpiryDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_LCExpiryDate = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int period stored on its own. It is not derived from LCDate and LCExpiryDate by
	''' this class.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="LCPeriod", _
	AllowDbNull:=True, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property LCPeriod() As System.Nullable(Of Int32)
		Get
			Return _LCPeriod
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_LCPeriod = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable datetime delivery date, recorded with the same precision and scale values as the
	''' other datetime columns.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="DeliveryDate", _
	AllowDbNull:=True, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property DeliveryDate() As System.Nullable(Of DateTime)
		Get
			Return _DeliveryDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_DeliveryDate = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar dispatch destination text, recorded with ColumnSize 100.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="DispatchFor", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=100, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property DispatchFor() As String
		Get
			Return _DispatchFor
		End Get
		Set(ByVal value As String)
			_DispatchFor = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable datetime. A DateTime value outside the range SqlDateTime can represent is still
	''' accepted by this setter.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="DispatchOn", _
	AllowDbNull:=True, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property DispatchOn() As System.Nullable(Of DateTime)
		Get
			Return _DispatchOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_DispatchOn = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar(250) consignee, stored independently of UltimateConsignee.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="Consignee", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=250, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property Consignee() As String
		Get
			Return _Consignee
		End Get
		Set(ByVal value As String)
			_Consignee = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar(250). Nothing here copies Consignee into it when it is left empty.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="UltimateConsignee", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=250, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property UltimateConsignee() As String
		Get
			Return _UltimateConsignee
		End Get
		Set(ByVal value As String)
			_UltimateConsignee = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable money column. No code here adds it to Amount or otherwise combines the two.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Decimal, _
	ColumnName:="ConfirmationCharges", _
	AllowDbNull:=True, _
	DataType:=GetType(Decimal), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=19, _
	ColumnSize:=8, _
	CoreDbType:="money",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney))> _
	Public Overridable Property ConfirmationCharges() As System.Nullable(Of Decimal)
		Get
			Return _ConfirmationCharges
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ConfirmationCharges = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar free-text remarks field, recorded with ColumnSize 250.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="Remarks", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=250, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property Remarks() As String
		Get
			Return _Remarks
		End Get
		Set(ByVal value As String)
			_Remarks = value
		End Set
	End Property
	
	''' <summary>
	''' Recorded as a non-null bit column. Because the property is Nullable(Of Boolean), a freshly
	''' constructed empty object reports Nothing here until PassFlag is set to True or False.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Boolean, _
	ColumnName:="PassFlag", _
	AllowDbNull:=False, _
	DataType:=GetType(Boolean), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=1, _
	CoreDbType:="bit",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean))> _
	Public Overridable Property PassFlag() As System.Nullable(Of Boolean)
		Get
			Return _PassFlag
		End Get
		Set(ByVal value As System.Nullable(Of Boolean))
			_PassFlag = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int. It is independent of PassFlag, so a value can be present while PassFlag is
	''' False or Nothing.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="AuthorizedBy", _
	AllowDbNull:=True, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property AuthorizedBy() As System.Nullable(Of Int32)
		Get
			Return _AuthorizedBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_AuthorizedBy = value
		End Set
	End Property
	
	''' <summary>
	''' A non-null int recording who entered the row. It is separate from CreatedBy and is not
	''' defaulted from it.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="EnteredBy", _
	AllowDbNull:=False, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property EnteredBy() As System.Nullable(Of Int32)
		Get
			Return _EnteredBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_EnteredBy = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable bit. Setting it to True does not fill LCClosingDate, and clearing it does not
	''' clear that date.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Boolean, _
	ColumnName:="LCClose", _
	AllowDbNull:=True, _
	DataType:=GetType(Boolean), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=1, _
	CoreDbType:="bit",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean))> _
	Public Overridable Property LCClose() As System.Nullable(Of Boolean)
		Get
			Return _LCClose
		End Get
		Set(ByVal value As System.Nullable(Of Boolean))
			_LCClose = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable datetime closing date, with the same recorded datetime metadata as the other date
	''' columns.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="LCClosingDate", _
	AllowDbNull:=True, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property LCClosingDate() As System.Nullable(Of DateTime)
		Get
			Return _LCClosingDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_LCClosingDate = value
		End Set
	End Property
	
	''' <summary>
	''' A non-null datetime, though the Nullable(Of DateTime) property type lets it hold Nothing in
	''' memory.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="LCDate", _
	AllowDbNull:=False, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property LCDate() As System.Nullable(Of DateTime)
		Get
			Return _LCDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_LCDate = value
		End Set
	End Property
	
	''' <summary>
	''' A non-null int audit column. The class does not populate it, so a caller has to set it,
	''' either through the constructor or through this property.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="CreatedBy", _
	AllowDbNull:=False, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_CreatedBy = value
		End Set
	End Property
	
	''' <summary>
	''' A non-null datetime audit column. It is not stamped automatically, so an object built with
	''' the empty constructor has HasValue False here.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="CreatedOn", _
	AllowDbNull:=False, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int audit column. Calling any setter on this object does not update it.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="LastModifyBy", _
	AllowDbNull:=True, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property LastModifyBy() As System.Nullable(Of Int32)
		Get
			Return _LastModifyBy
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_LastModifyBy = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable datetime audit column, left as whatever the caller assigns. Property changes do
	''' not refresh it.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="LastModifiedOn", _
	AllowDbNull:=True, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int type reference. IsForeignKey is False here, so no referenced table is
	''' recorded for it, unlike LCApplicationId.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="LcTypeId", _
	AllowDbNull:=True, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property LcTypeId() As System.Nullable(Of Int32)
		Get
			Return _LcTypeId
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_LcTypeId = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar description, recorded with ColumnSize 1000, the largest size in this
	''' class together with PlaceOfExpiry.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="LcDescription", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=1000, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property LcDescription() As String
		Get
			Return _LcDescription
		End Get
		Set(ByVal value As String)
			_LcDescription = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable int status code, stored as a raw integer. No enumeration or allowed-value check
	''' is applied here.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.Int32, _
	ColumnName:="LcStatus", _
	AllowDbNull:=True, _
	DataType:=GetType(Int32), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=10, _
	ColumnSize:=4, _
	CoreDbType:="int",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
	Public Overridable Property LcStatus() As System.Nullable(Of Int32)
		Get
			Return _LcStatus
		End Get
		Set(ByVal value As System.Nullable(Of Int32))
			_LcStatus = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar place-of-expiry text, recorded with ColumnSize 1000.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="PlaceOfExpiry", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=1000, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property PlaceOfExpiry() As String
		Get
			Return _PlaceOfExpiry
		End Get
		Set(ByVal value As String)
			_PlaceOfExpiry = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable varchar recorded with ColumnSize 3. The setter does not enforce this, so a
	''' four-character value such as "ABCD" is held in memory at length 4, one over the recorded
	''' size.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.String, _
	ColumnName:="CurrencyCode", _
	AllowDbNull:=True, _
	DataType:=GetType(String), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=255 , _
	NumericPrecision:=255, _
	ColumnSize:=3, _
	CoreDbType:="varchar",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
	Public Overridable Property CurrencyCode() As String
		Get
			Return _CurrencyCode
		End Get
		Set(ByVal value As String)
			_CurrencyCode = value
		End Set
	End Property
	
	''' <summary>
	''' A nullable datetime recording the date of this history row. It is not filled from CreatedOn
	''' or the current time by this class.
	''' </summary>
	<AdDbColumnInfoAttribute( DbType:=System.Data.DbType.DateTime, _
	ColumnName:="LCHistoryDate", _
	AllowDbNull:=True, _
	DataType:=GetType(System.DateTime), _
	IsKey:=False, _
	IsPrimaryKey:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing , _
	NumericScale:=3 , _
	NumericPrecision:=23, _
	ColumnSize:=8, _
	CoreDbType:="datetime",ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
	Public Overridable Property LCHistoryDate() As System.Nullable(Of DateTime)
		Get
			Return _LCHistoryDate
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			' Like the other setters, it only overwrites the backing field. Any validation or
			' change tracking added in an override would not run for values passed through the
			' all-fields constructor.
			_LCHistoryDate = value
		End Set
	End Property

    #End Region

End Class
End Namespace
