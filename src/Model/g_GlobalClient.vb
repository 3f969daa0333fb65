' Holds one client record as a flat set of nullable values, one private backing field per database
' column, each exposed through an overridable property whose attribute records that column's name,
' type, size and nullability. Values get in through either the long positional constructor, which
' copies each argument into its field, or the setters after the parameterless constructor. They
' come out only through the getters. No member validates, converts, derives or cross-checks
' anything, so the limits written in the attributes (non-null columns, string lengths, money and
' datetime ranges) are rules callers must keep themselves. Calls can happen in any order.
Imports System
Namespace Model
''' <summary>
''' Each instance carries one client row. Only GlobalClientId's attribute has IsPrimaryKey true. No
''' attribute in the class sets IsUnique, IsForeignKey, IsIdentity, IsAutoIncrement, IsReadOnly or
''' HasDefaultValue to true, so this class supplies no value of its own for any column, the key
''' included.
''' </summary>
Public Class g_GlobalClient
Inherits AdEntity
''' <summary>
''' Leaves all 69 fields at Nothing, so a fresh instance reads as entirely null until the setters
''' run. Six columns have metadata that disallows nulls: GlobalClientId, OrgElementId, ClientId,
''' TitleId, ClientOpDate and EnteredBy. All six have to be set before the entity is written
''' anywhere that honours that metadata.
''' </summary>
Public Sub New()
' Calls AdEntity's parameterless constructor explicitly. The overloaded constructor below has no
' such line, but VB still runs the same base constructor implicitly before its first assignment.
MyBase.New()
End Sub
''' <summary>
''' Takes one argument per column, in the same order as the field declarations below, and writes
''' each straight into its backing field. The property setters are bypassed, so an override of a
''' setter in a derived class does not run here. Many neighbouring parameters share a type, such as
''' long runs of Nullable(Of Integer) and String. Passing two of them in swapped order still
''' compiles and silently stores each value under the wrong column. Named arguments such as
''' clientid:=5 avoid that.
''' </summary>
Public Sub New(globalclientid As System.Nullable(Of Integer),orgelementid As System.Nullable(Of Integer),clientid As System.Nullable(Of Integer),titleid As System.Nullable(Of Integer),name1 As String,name2 As String,name3 As String,title As String,nationalitycode As System.Nullable(Of Integer),clientopdate As System.Nullable(Of DateTime),dateofbirth As System.Nullable(Of DateTime),pan As String,membernumber As System.Nullable(Of Integer),seniorcitizenflag As System.Nullable(Of Boolean),empflag As System.Nullable(Of Boolean),employeeid As System.Nullable(Of Integer),addressid As System.Nullable(Of Integer),guardianname As String,guardianaddressid As System.Nullable(Of Integer),guardianrelationcode As System.Nullable(Of Integer),occupationcode As System.Nullable(Of Integer),occupationaddressid As System.Nullable(Of Integer),enteredby As System.Nullable(Of Integer),passedby As System.Nullable(Of Integer),lgaid As System.Nullable(Of Integer),gender As System.Nullable(Of Integer),addressproofdocumentid As System.Nullable(Of Integer),permanentaddressid As System.Nullable(Of Integer),clienttype As System.Nullable(Of Integer),parentclientid As System.Nullable(Of Integer),basicsalary As System.Nullable(Of Decimal),client_no As String,membertypeid As System.Nullable(Of Integer),passportno As String,createdby As System.Nullable(Of Integer),createdon As System.Nullable(Of DateTime),lastmodifiedby As System.Nullable(Of Integer),lastmodifiedon As System.Nullable(Of DateTime),isindiclient As System.Nullable(Of Boolean),ispep As System.Nullable(Of Integer),isrelatedpep As System.Nullable(Of Integer),occupation As String,incomeslabid As System.Nullable(Of Integer),fathername As String,nationality As String,isresident As System.Nullable(Of Boolean),citizenshipcardno As String,ispancardcopyattached As System.Nullable(Of Boolean),regdate As System.Nullable(Of DateTime),nonindiclienttypeid As System.Nullable(Of Integer),nonindiclienttype As String,ishavingforexservice As System.Nullable(Of Boolean),ishavinggamingservice As System.Nullable(Of Boolean),ishavingmoneylendingservice As System.Nullable(Of Boolean),qualification As String,clientcategoryid As String,kycrefno As String,pepcatid As System.Nullable(Of Integer),form6061refno As String,nationalindentityno As String,listedonnse As System.Nullable(Of Boolean),registrationno As String,istdsexcempted As System.Nullable(Of Boolean),tdsexcemptionremarks As String,istdsexcepted As System.Nullable(Of Boolean),tdsexceptionid As System.Nullable(Of Integer),drivinglicencenumber As String,identitycardnumber As String,successflag As System.Nullable(Of Integer))
	' Arguments are matched to fields by position only: the first becomes the key column and the
	' 69th, successflag, the last. VB identifiers ignore case, so inside this constructor a bare
	' Title or Pan means the parameter, not the property. That is why every assignment targets the
	' underscored field.
	_GlobalClientId = globalclientid
	_OrgElementId = orgelementid
	_ClientId = clientid
	_TitleId = titleid
	' The string is stored exactly as passed, with no trimming, no empty-to-Nothing conversion and
	' no length check. A 150-character name1 is kept whole here even though the Name1 column is
	' declared 100 long.
	_Name1 = name1
	_Name2 = name2
	_Name3 = name3
	_Title = title
	_NationalityCode = nationalitycode
	_ClientOpDate = clientopdate
	_DateOfBirth = dateofbirth
	_Pan = pan
	_MemberNumber = membernumber
	_SeniorCitizenFlag = seniorcitizenflag
	_EmpFlag = empflag
	_EmployeeId = employeeid
	_AddressId = addressid
	_GuardianName = guardianname
	_GuardianAddressId = guardianaddressid
	_GuardianRelationCode = guardianrelationcode
	_OccupationCode = occupationcode
	_OccupationAddressId = occupationaddressid
	_EnteredBy = enteredby
	_PassedBy = passedby
	_LgaId = lgaid
	_Gender = gender
	_AddressProofDocumentId = addressproofdocumentid
	_PermanentAddressId = permanentaddressid
	_ClientType = clienttype
	_ParentClientId = parentclientid
	' The Decimal arrives unrounded. A value such as 1234.56789 stays exact in the field, and only
	' the money column's four decimal places limit what the database keeps.
	_BasicSalary = basicsalary
	_Client_No = client_no
	_MemberTypeId = membertypeid
	_PassportNo = passportno
	_CreatedBy = createdby
	_CreatedOn = createdon
	_LastModifiedBy = lastmodifiedby
	_LastModifiedOn = lastmodifiedon
	_IsIndiClient = isindiclient
	_IsPEP = ispep
	_IsRelatedPEP = isrelatedpep
	_Occupation = occupation
	_IncomeSlabId = incomeslabid
	_FatherName = fathername
	_Nationality = nationality
	_IsResident = isresident
	_CitizenshipCardNo = citizenshipcardno
	_IsPanCardCopyAttached = ispancardcopyattached
	_RegDate = regdate
	_NonIndiClienttypeId = nonindiclienttypeid
	_NonIndiClientType = nonindiclienttype
	_IsHavingForExService = ishavingforexservice
	_IsHavingGamingService = ishavinggamingservice
	_IsHavingMoneyLendingService = ishavingmoneylendingservice
	_Qualification = qualification
	' clientcategoryid is a String, unlike the other id parameters, matching its nvarchar column.
	' A numeric category therefore has to be passed as text, for example "3".
	_ClientCategoryId = clientcategoryid
	_KYCRefNo = kycrefno
	_PEPCatId = pepcatid
	_Form6061RefNo = form6061refno
	_NationalIndentityNo = nationalindentityno
	_ListedOnNSE = listedonnse
	_RegistrationNo = registrationno
	' istdsexcempted and istdsexcepted, with tdsexceptionid two lines down, are separate arguments
	' for separate columns. Each is copied independently and none is derived from another, so True
	' for one leaves the others exactly as given.
	_IsTDSExcempted = istdsexcempted
	_TDSExcemptionRemarks = tdsexcemptionremarks
	_IsTDSExcepted = istdsexcepted
	_TDSExceptionId = tdsexceptionid
	_DrivingLicenceNumber = drivinglicencenumber
	_IdentityCardNumber = identitycardnumber
	' After this last assignment the instance holds exactly the 69 supplied values and nothing is
	' computed. The getters immediately return the arguments unchanged.
	_SuccessFlag = successflag
End Sub
''' <summary>
''' Dim at class level makes a field Private. This field, like every Dim field below, is reachable
''' from outside only through its property or the positional constructor.
''' </summary>
Dim _GlobalClientId As System.Nullable(Of Integer)
''' <summary>
''' Only IsPrimaryKey is true here; IsKey stays false, and the two flags are set independently.
''' AllowDbNull is false, and IsIdentity and IsAutoIncrement are false. The key therefore has to be
''' assigned by the caller, and the Nothing that the Nullable type allows is not a storable key.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="GlobalClientId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=true,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property GlobalClientId() As System.Nullable(Of Integer)
Get
' Returns the stored Nullable as is. When the property was never set, HasValue is False, and
' reading .Value then throws InvalidOperationException. Callers that may see an unset instance
' should test HasValue or use GetValueOrDefault, which yields 0.
Return _GlobalClientId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 ' Stores whatever arrives, Nothing included, with no range check, change notification or dirty
 ' tracking. Every other setter in the class follows this same pattern. Because the property is
 ' Overridable, a derived class can replace this behaviour.
 _GlobalClientId = value
End Set
End Property
''' <summary>
''' OrgElementId is one of the six non-null columns. An instance built with the parameterless
''' constructor holds Nothing here until it is assigned.
''' </summary>
Dim _OrgElementId As System.Nullable(Of Integer)
''' <summary>
''' ColumnOrdinal is 0 on this attribute, as on every attribute in the class, so it gives no column
''' order. Declaration order and the constructor's parameter order are what line up.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="OrgElementId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
Get
Return _OrgElementId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _OrgElementId = value
End Set
End Property
''' <summary>
''' ClientId is separate from GlobalClientId, which is the flagged key, and it is also non-null in
''' metadata. This class never ties the two together, so setting one changes nothing in the other.
''' ParentClientId and Client_No are likewise independent fields.
''' </summary>
Dim _ClientId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="ClientId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property ClientId() As System.Nullable(Of Integer)
Get
Return _ClientId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _ClientId = value
End Set
End Property
''' <summary>
''' TitleId is a non-null int, while Title below is a nullable 100-long varchar. Both are stored and
''' nothing keeps the number and the text consistent, so code that changes one must update the other
''' itself.
''' </summary>
Dim _TitleId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="TitleId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property TitleId() As System.Nullable(Of Integer)
Get
Return _TitleId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _TitleId = value
End Set
End Property
''' <summary>
''' Name1, Name2 and Name3 are three independent, nullable 100-long varchar columns that the class
''' never joins. Any combined name must be built by the caller and must cope with Nothing in any
''' position, for example Name1 "A", Name2 Nothing, Name3 "B".
''' </summary>
Dim _Name1 As String
''' <summary>
''' varchar is SQL Server's non-Unicode type, so characters outside the database code page may not
''' survive a round trip. The nvarchar columns further down, such as FatherName, do not have that
''' limit.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Name1",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Name1() As String
Get
Return _Name1 
End Get
Set(ByVal value As String)
 _Name1 = value
End Set
End Property
''' <summary>
''' Nothing and an empty string are different values to this class, and the setter never turns one
''' into the other. A check for a missing Name2 has to test for both.
''' </summary>
Dim _Name2 As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Name2",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Name2() As String
Get
Return _Name2 
End Get
Set(ByVal value As String)
 _Name2 = value
End Set
End Property
''' <summary>
''' Name3 has the same 100-character limit. A longer string is accepted by the setter and meets the
''' limit only when it is written to the column.
''' </summary>
Dim _Name3 As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Name3",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Name3() As String
Get
Return _Name3 
End Get
Set(ByVal value As String)
 _Name3 = value
End Set
End Property
Dim _Title As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Title",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Title() As String
Get
Return _Title 
End Get
Set(ByVal value As String)
 _Title = value
End Set
End Property
''' <summary>
''' NationalityCode is an integer code, and the free-text Nationality declared later is a 128-long
''' nvarchar. Both are nullable and unlinked, so one can be set while the other stays Nothing.
''' </summary>
Dim _NationalityCode As System.Nullable(Of Integer)
''' <summary>
''' Precision 10 is the digit count of SQL int, whose range is -2,147,483,648 to 2,147,483,647. The
''' Integer property has the same range, so no value held here overflows the column.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="NationalityCode",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property NationalityCode() As System.Nullable(Of Integer)
Get
Return _NationalityCode 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _NationalityCode = value
End Set
End Property
''' <summary>
''' ClientOpDate is the only non-null date column. SQL datetime starts far later than
''' DateTime.MinValue, so a New DateTime() left in this field is out of range for the column. The
''' database rejects it; this class does not.
''' </summary>
Dim _ClientOpDate As System.Nullable(Of DateTime)
''' <summary>
''' Precision 23 and scale 3 match SQL datetime, which rounds times to steps of about 3.33
''' milliseconds. For example, 12:00:00.001 reads back as 12:00:00.000 once persisted. The field
''' itself keeps the full .NET value until then.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="ClientOpDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")>
Public Overridable Property ClientOpDate() As System.Nullable(Of DateTime)
Get
Return _ClientOpDate 
End Get
Set(ByVal value As System.Nullable(Of DateTime))
 _ClientOpDate = value
End Set
End Property
''' <summary>
''' DateOfBirth is nullable and unvalidated, so a value after ClientOpDate or in the future is
''' accepted. SeniorCitizenFlag is a separate stored bit and is not derived from this date anywhere
''' in the class.
''' </summary>
Dim _DateOfBirth As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="DateOfBirth",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")>
Public Overridable Property DateOfBirth() As System.Nullable(Of DateTime)
Get
Return _DateOfBirth 
End Get
Set(ByVal value As System.Nullable(Of DateTime))
 _DateOfBirth = value
End Set
End Property
''' <summary>
''' The column is limited to 25 characters. The setter keeps longer or lower-case input unchanged,
''' and it never touches IsPanCardCopyAttached, which is a separate bit.
''' </summary>
Dim _Pan As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Pan",ColumnOrdinal:=0,ColumnSize:=25,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Pan() As String
Get
Return _Pan 
End Get
Set(ByVal value As String)
 _Pan = value
End Set
End Property
''' <summary>
''' MemberNumber is a plain nullable int. The code does not relate it to MemberTypeId, which is its
''' own column.
''' </summary>
Dim _MemberNumber As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="MemberNumber",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property MemberNumber() As System.Nullable(Of Integer)
Get
Return _MemberNumber 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _MemberNumber = value
End Set
End Property
''' <summary>
''' The flag has three states: True, False or Nothing, and Nothing maps to the NULL the bit column
''' allows. When it may be unset, test it with GetValueOrDefault() or a comparison such as = True
''' rather than .Value.
''' </summary>
Dim _SeniorCitizenFlag As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="SeniorCitizenFlag",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property SeniorCitizenFlag() As System.Nullable(Of Boolean)
Get
Return _SeniorCitizenFlag 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _SeniorCitizenFlag = value
End Set
End Property
''' <summary>
''' EmpFlag and EmployeeId are separate columns. Nothing requires EmployeeId to be set when EmpFlag
''' is True, or cleared when it is False.
''' </summary>
Dim _EmpFlag As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="EmpFlag",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property EmpFlag() As System.Nullable(Of Boolean)
Get
Return _EmpFlag 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _EmpFlag = value
End Set
End Property
Dim _EmployeeId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="EmployeeId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
Get
Return _EmployeeId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _EmployeeId = value
End Set
End Property
''' <summary>
''' AddressId, GuardianAddressId, OccupationAddressId and PermanentAddressId are four separate int
''' columns, none marked as a foreign key. The class holds only the numbers, never address data, and
''' the same number may appear in several of them.
''' </summary>
Dim _AddressId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="AddressId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property AddressId() As System.Nullable(Of Integer)
Get
Return _AddressId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _AddressId = value
End Set
End Property
''' <summary>
''' GuardianName, GuardianAddressId and GuardianRelationCode are set independently. The class
''' neither requires them as a group nor checks them against DateOfBirth.
''' </summary>
Dim _GuardianName As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="GuardianName",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property GuardianName() As String
Get
Return _GuardianName 
End Get
Set(ByVal value As String)
 _GuardianName = value
End Set
End Property
Dim _GuardianAddressId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="GuardianAddressId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property GuardianAddressId() As System.Nullable(Of Integer)
Get
Return _GuardianAddressId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _GuardianAddressId = value
End Set
End Property
Dim _GuardianRelationCode As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="GuardianRelationCode",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property GuardianRelationCode() As System.Nullable(Of Integer)
Get
Return _GuardianRelationCode 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _GuardianRelationCode = value
End Set
End Property
''' <summary>
''' Occupation appears twice: as this int code and as the 128-long nvarchar Occupation text further
''' down. The two fields are independent and nothing keeps them in step.
''' </summary>
Dim _OccupationCode As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="OccupationCode",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property OccupationCode() As System.Nullable(Of Integer)
Get
Return _OccupationCode 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _OccupationCode = value
End Set
End Property
Dim _OccupationAddressId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="OccupationAddressId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property OccupationAddressId() As System.Nullable(Of Integer)
Get
Return _OccupationAddressId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _OccupationAddressId = value
End Set
End Property
''' <summary>
''' EnteredBy is non-null in metadata, unlike PassedBy, CreatedBy and LastModifiedBy, which allow
''' NULL. The class fills none of these user ids automatically.
''' </summary>
Dim _EnteredBy As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="EnteredBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
Get
Return _EnteredBy 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _EnteredBy = value
End Set
End Property
Dim _PassedBy As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="PassedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property PassedBy() As System.Nullable(Of Integer)
Get
Return _PassedBy 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _PassedBy = value
End Set
End Property
Dim _LgaId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="LgaId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property LgaId() As System.Nullable(Of Integer)
Get
Return _LgaId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _LgaId = value
End Set
End Property
''' <summary>
''' Gender is held as an int code, not a Boolean or an enum, so any integer is accepted. The class
''' attaches no meaning to particular values.
''' </summary>
Dim _Gender As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="Gender",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property Gender() As System.Nullable(Of Integer)
Get
Return _Gender 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _Gender = value
End Set
End Property
Dim _AddressProofDocumentId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="AddressProofDocumentId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property AddressProofDocumentId() As System.Nullable(Of Integer)
Get
Return _AddressProofDocumentId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _AddressProofDocumentId = value
End Set
End Property
Dim _PermanentAddressId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="PermanentAddressId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property PermanentAddressId() As System.Nullable(Of Integer)
Get
Return _PermanentAddressId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _PermanentAddressId = value
End Set
End Property
''' <summary>
''' ClientType is an int. IsIndiClient is a separate bit, and NonIndiClienttypeId with
''' NonIndiClientType is another pair. None of these is derived from the others, so code that
''' classifies a client must set every one it relies on.
''' </summary>
Dim _ClientType As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="ClientType",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property ClientType() As System.Nullable(Of Integer)
Get
Return _ClientType 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _ClientType = value
End Set
End Property
''' <summary>
''' ParentClientId refers to another client only by value. IsForeignKey is false and no check exists
''' here, so it can equal this row's own ClientId or name a client that does not exist.
''' </summary>
Dim _ParentClientId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="ParentClientId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property ParentClientId() As System.Nullable(Of Integer)
Get
Return _ParentClientId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _ParentClientId = value
End Set
End Property
''' <summary>
''' The value is a Decimal in memory and money in the column. The two differ in precision and range,
''' as the attribute below records.
''' </summary>
Dim _BasicSalary As System.Nullable(Of Decimal)
''' <summary>
''' SQL money keeps exactly four decimal places and reaches about plus or minus 922 trillion. For
''' example, 1234.56789 is stored as 1234.5679. A Decimal beyond that range is accepted by the
''' setter but cannot be stored in the column.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=DbType.Decimal,ColumnDescription:=Nothing,ColumnName:="BasicSalary",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Decimal),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney),CoreDbType:="money")>
Public Overridable Property BasicSalary() As System.Nullable(Of Decimal)
Get
Return _BasicSalary 
End Get
Set(ByVal value As System.Nullable(Of Decimal))
 _BasicSalary = value
End Set
End Property
''' <summary>
''' Client_No is text of at most 25 characters and is separate from the integer ClientId. Nothing
''' here generates it or keeps it in step with ClientId.
''' </summary>
Dim _Client_No As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Client_No",ColumnOrdinal:=0,ColumnSize:=25,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Client_No() As String
Get
Return _Client_No 
End Get
Set(ByVal value As String)
 _Client_No = value
End Set
End Property
''' <summary>
''' MemberTypeId is a nullable int, stored as given and not checked against MemberNumber.
''' </summary>
Dim _MemberTypeId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="MemberTypeId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property MemberTypeId() As System.Nullable(Of Integer)
Get
Return _MemberTypeId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _MemberTypeId = value
End Set
End Property
''' <summary>
''' PassportNo is a 25-character varchar like Pan. Each identity document has its own column and
''' length: DrivingLicenceNumber 100, IdentityCardNumber 100, NationalIndentityNo 128,
''' CitizenshipCardNo 128. Setting one never fills another.
''' </summary>
Dim _PassportNo As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="PassportNo",ColumnOrdinal:=0,ColumnSize:=25,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property PassportNo() As String
Get
Return _PassportNo 
End Get
Set(ByVal value As String)
 _PassportNo = value
End Set
End Property
''' <summary>
''' CreatedBy and CreatedOn, with LastModifiedBy and LastModifiedOn below, are ordinary settable
''' properties. No member stamps them, so the caller must supply the user id and time on each insert
''' and update.
''' </summary>
Dim _CreatedBy As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
Get
Return _CreatedBy 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _CreatedBy = value
End Set
End Property
Dim _CreatedOn As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")>
Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
Get
Return _CreatedOn 
End Get
Set(ByVal value As System.Nullable(Of DateTime))
 _CreatedOn = value
End Set
End Property
Dim _LastModifiedBy As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
Get
Return _LastModifiedBy 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _LastModifiedBy = value
End Set
End Property
''' <summary>
''' Nothing compares LastModifiedOn with CreatedOn, so a modification time earlier than the creation
''' time is accepted as is.
''' </summary>
Dim _LastModifiedOn As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")>
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
Get
Return _LastModifiedOn 
End Get
Set(ByVal value As System.Nullable(Of DateTime))
 _LastModifiedOn = value
End Set
End Property
''' <summary>
''' IsIndiClient is a nullable bit, so an unset value is neither True nor False. GetValueOrDefault()
''' reports such an unset client as False, which callers should keep in mind when branching on it.
''' </summary>
Dim _IsIndiClient As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsIndiClient",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsIndiClient() As System.Nullable(Of Boolean)
Get
Return _IsIndiClient 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsIndiClient = value
End Set
End Property
''' <summary>
''' Despite the Is prefix, this is an int column, not a bit, so it can hold integers other than 0
''' and 1. Code must compare it as a number. IsRelatedPEP below has the same type, and the class
''' gives neither a fixed meaning.
''' </summary>
Dim _IsPEP As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="IsPEP",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property IsPEP() As System.Nullable(Of Integer)
Get
Return _IsPEP 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _IsPEP = value
End Set
End Property
''' <summary>
''' IsRelatedPEP is stored independently of IsPEP. Setting one to any value leaves the other
''' untouched.
''' </summary>
Dim _IsRelatedPEP As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="IsRelatedPEP",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property IsRelatedPEP() As System.Nullable(Of Integer)
Get
Return _IsRelatedPEP 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _IsRelatedPEP = value
End Set
End Property
''' <summary>
''' Occupation is a 128-long nvarchar, so Unicode text survives. It is independent of the
''' OccupationCode integer.
''' </summary>
Dim _Occupation As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Occupation",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property Occupation() As String
Get
Return _Occupation 
End Get
Set(ByVal value As String)
 _Occupation = value
End Set
End Property
''' <summary>
''' IncomeSlabId is an int that the code does not relate to BasicSalary. The class never picks a
''' slab from the salary or checks that the two agree.
''' </summary>
Dim _IncomeSlabId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="IncomeSlabId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property IncomeSlabId() As System.Nullable(Of Integer)
Get
Return _IncomeSlabId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _IncomeSlabId = value
End Set
End Property
''' <summary>
''' FatherName is an nvarchar column, so Unicode text is kept. GuardianName, by contrast, is a
''' varchar column.
''' </summary>
Dim _FatherName As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="FatherName",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property FatherName() As String
Get
Return _FatherName 
End Get
Set(ByVal value As String)
 _FatherName = value
End Set
End Property
''' <summary>
''' Nationality is free text alongside NationalityCode. The setter does not look up or validate
''' either one.
''' </summary>
Dim _Nationality As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Nationality",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property Nationality() As String
Get
Return _Nationality 
End Get
Set(ByVal value As String)
 _Nationality = value
End Set
End Property
''' <summary>
''' IsResident is a three-state bit. Nothing, the NULL case, is distinct from False.
''' </summary>
Dim _IsResident As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsResident",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsResident() As System.Nullable(Of Boolean)
Get
Return _IsResident 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsResident = value
End Set
End Property
Dim _CitizenshipCardNo As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="CitizenshipCardNo",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property CitizenshipCardNo() As String
Get
Return _CitizenshipCardNo 
End Get
Set(ByVal value As String)
 _CitizenshipCardNo = value
End Set
End Property
''' <summary>
''' IsPanCardCopyAttached is a nullable bit kept apart from Pan. It can be True while Pan is
''' Nothing, or the reverse.
''' </summary>
Dim _IsPanCardCopyAttached As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsPanCardCopyAttached",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsPanCardCopyAttached() As System.Nullable(Of Boolean)
Get
Return _IsPanCardCopyAttached 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsPanCardCopyAttached = value
End Set
End Property
''' <summary>
''' RegDate is a nullable datetime separate from ClientOpDate and CreatedOn. The three dates are
''' never compared with each other or copied between.
''' </summary>
Dim _RegDate As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="RegDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")>
Public Overridable Property RegDate() As System.Nullable(Of DateTime)
Get
Return _RegDate 
End Get
Set(ByVal value As System.Nullable(Of DateTime))
 _RegDate = value
End Set
End Property
''' <summary>
''' This is an id and text pair: NonIndiClienttypeId holds an int and NonIndiClientType below holds
''' a 128-long nvarchar. Both are optional and independent, and neither is cleared when IsIndiClient
''' is True.
''' </summary>
Dim _NonIndiClienttypeId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="NonIndiClienttypeId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property NonIndiClienttypeId() As System.Nullable(Of Integer)
Get
Return _NonIndiClienttypeId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _NonIndiClienttypeId = value
End Set
End Property
Dim _NonIndiClientType As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="NonIndiClientType",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property NonIndiClientType() As String
Get
Return _NonIndiClientType 
End Get
Set(ByVal value As String)
 _NonIndiClientType = value
End Set
End Property
''' <summary>
''' IsHavingForExService, IsHavingGamingService and IsHavingMoneyLendingService are three
''' independent nullable bits. Any combination, including all Nothing, is accepted.
''' </summary>
Dim _IsHavingForExService As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsHavingForExService",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsHavingForExService() As System.Nullable(Of Boolean)
Get
Return _IsHavingForExService 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsHavingForExService = value
End Set
End Property
Dim _IsHavingGamingService As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsHavingGamingService",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsHavingGamingService() As System.Nullable(Of Boolean)
Get
Return _IsHavingGamingService 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsHavingGamingService = value
End Set
End Property
Dim _IsHavingMoneyLendingService As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsHavingMoneyLendingService",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsHavingMoneyLendingService() As System.Nullable(Of Boolean)
Get
Return _IsHavingMoneyLendingService 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsHavingMoneyLendingService = value
End Set
End Property
''' <summary>
''' Qualification is a 128-long nvarchar of free text with no lookup or format check.
''' </summary>
Dim _Qualification As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Qualification",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property Qualification() As String
Get
Return _Qualification 
End Get
Set(ByVal value As String)
 _Qualification = value
End Set
End Property
''' <summary>
''' The Id suffix notwithstanding, this is a String backed by a 128-long nvarchar. Numeric category
''' values have to be stored and compared as text, so "03" and "3" are different values here.
''' </summary>
Dim _ClientCategoryId As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="ClientCategoryId",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property ClientCategoryId() As String
Get
Return _ClientCategoryId 
End Get
Set(ByVal value As String)
 _ClientCategoryId = value
End Set
End Property
''' <summary>
''' KYCRefNo is a 128-long nvarchar and is stored without any format or uniqueness check.
''' </summary>
Dim _KYCRefNo As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="KYCRefNo",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property KYCRefNo() As String
Get
Return _KYCRefNo 
End Get
Set(ByVal value As String)
 _KYCRefNo = value
End Set
End Property
Dim _PEPCatId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="PEPCatId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property PEPCatId() As System.Nullable(Of Integer)
Get
Return _PEPCatId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _PEPCatId = value
End Set
End Property
''' <summary>
''' At 20 characters, this is the shortest text column in the class, and it is varchar. Longer input
''' is kept by the setter and meets the limit only at the column.
''' </summary>
Dim _Form6061RefNo As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="Form6061RefNo",ColumnOrdinal:=0,ColumnSize:=20,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property Form6061RefNo() As String
Get
Return _Form6061RefNo 
End Get
Set(ByVal value As String)
 _Form6061RefNo = value
End Set
End Property
''' <summary>
''' NationalIndentityNo is a 128-long nvarchar. IsUnique is false, and the class never checks two
''' clients for the same number.
''' </summary>
Dim _NationalIndentityNo As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="NationalIndentityNo",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property NationalIndentityNo() As String
Get
Return _NationalIndentityNo 
End Get
Set(ByVal value As String)
 _NationalIndentityNo = value
End Set
End Property
''' <summary>
''' ListedOnNSE is a three-state bit. An unset value stays Nothing rather than False.
''' </summary>
Dim _ListedOnNSE As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="ListedOnNSE",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property ListedOnNSE() As System.Nullable(Of Boolean)
Get
Return _ListedOnNSE 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _ListedOnNSE = value
End Set
End Property
''' <summary>
''' RegistrationNo is a 128-long nvarchar, independent of RegDate, which is a separate datetime
''' column.
''' </summary>
Dim _RegistrationNo As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="RegistrationNo",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="nvarchar")>
Public Overridable Property RegistrationNo() As String
Get
Return _RegistrationNo 
End Get
Set(ByVal value As String)
 _RegistrationNo = value
End Set
End Property
''' <summary>
''' IsTDSExcempted and IsTDSExcepted are two distinct bit columns, with TDSExcemptionRemarks and
''' TDSExceptionId alongside. Reading one flag says nothing about the other, so each has to be set
''' and tested by its exact name.
''' </summary>
Dim _IsTDSExcempted As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsTDSExcempted",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsTDSExcempted() As System.Nullable(Of Boolean)
Get
Return _IsTDSExcempted 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsTDSExcempted = value
End Set
End Property
''' <summary>
''' TDSExcemptionRemarks is the longest text column, a 500-long varchar. It is kept as set even when
''' IsTDSExcempted is False or Nothing.
''' </summary>
Dim _TDSExcemptionRemarks As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="TDSExcemptionRemarks",ColumnOrdinal:=0,ColumnSize:=500,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property TDSExcemptionRemarks() As String
Get
Return _TDSExcemptionRemarks 
End Get
Set(ByVal value As String)
 _TDSExcemptionRemarks = value
End Set
End Property
Dim _IsTDSExcepted As System.Nullable(Of Boolean)
<AdDbColumnInfoAttribute(DbType:=DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsTDSExcepted",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),CoreDbType:="bit")>
Public Overridable Property IsTDSExcepted() As System.Nullable(Of Boolean)
Get
Return _IsTDSExcepted 
End Get
Set(ByVal value As System.Nullable(Of Boolean))
 _IsTDSExcepted = value
End Set
End Property
''' <summary>
''' TDSExceptionId is not cleared when IsTDSExcepted is False. The class stores the flag and the id
''' independently.
''' </summary>
Dim _TDSExceptionId As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="TDSExceptionId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property TDSExceptionId() As System.Nullable(Of Integer)
Get
Return _TDSExceptionId 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _TDSExceptionId = value
End Set
End Property
''' <summary>
''' DrivingLicenceNumber and IdentityCardNumber below are both 100-long varchar columns. Neither is
''' validated or linked to any other identity field.
''' </summary>
Dim _DrivingLicenceNumber As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="DrivingLicenceNumber",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property DrivingLicenceNumber() As String
Get
Return _DrivingLicenceNumber 
End Get
Set(ByVal value As String)
 _DrivingLicenceNumber = value
End Set
End Property
Dim _IdentityCardNumber As String
<AdDbColumnInfoAttribute(DbType:=DbType.String,ColumnDescription:=Nothing,ColumnName:="IdentityCardNumber",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlString),CoreDbType:="varchar")>
Public Overridable Property IdentityCardNumber() As String
Get
Return _IdentityCardNumber 
End Get
Set(ByVal value As String)
 _IdentityCardNumber = value
End Set
End Property
''' <summary>
''' SuccessFlag is an int rather than a Boolean, so it can carry more than two outcomes. The class
''' neither sets nor interprets it, and like every column here it stays null until assigned.
''' </summary>
Dim _SuccessFlag As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:=Nothing,ColumnName:="SuccessFlag",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")>
Public Overridable Property SuccessFlag() As System.Nullable(Of Integer)
Get
Return _SuccessFlag 
End Get
Set(ByVal value As System.Nullable(Of Integer))
 _SuccessFlag = value
End Set
End Property
End Class
End Namespace
