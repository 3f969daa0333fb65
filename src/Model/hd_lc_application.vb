Imports System.Data
Namespace Model
''' <summary>
''' Class for hd_lc_application Entity.
''' </summary>
Public Class hd_lc_application
Inherits AdEntity
#Region "Data Members"
   ''' <summary>
   ''' Value-type fields are Nullable so that a database NULL can be held as Nothing, and string
   ''' fields use Nothing for the same purpose. Every field starts as Nothing, including those whose
   ''' column is marked AllowDbNull:=False. The declared type alone therefore never guarantees that
   ''' a record can be stored.
   ''' </summary>
   Private _LCApplicationId As Nullable(Of Integer)
   ''' <summary>
   ''' Backing store for LCReferenceNo. The property setter and the long constructor both write here
   ''' without trimming or measuring the text, so any value given, Nothing included, stays until the
   ''' record is saved.
   ''' </summary>
   Private _LCReferenceNo As String
   ''' <summary>
   ''' _ApplicantName and the three applicant address lines form one block. Only the name and the
   ''' first line map to NOT NULL columns, so the second and third lines may stay Nothing on a
   ''' stored record.
   ''' </summary>
   Private _ApplicantName As String
   Private _ApplicantAddrLine1 As String
   Private _ApplicantAddrLine2 As String
   Private _ApplicantAddrLine3 As String
   ''' <summary>
   ''' Mirrors the applicant block: the beneficiary name and first address line are NOT NULL, and
   ''' lines two and three are optional. The class never copies between the two blocks, so each one
   ''' must be filled on its own.
   ''' </summary>
   Private _BeneficiaryName As String
   Private _BeneficiaryAddrLine1 As String
   Private _BeneficiaryAddrLine2 As String
   Private _BeneficiaryAddrLine3 As String
   ''' <summary>
   ''' _Amount, _UnitPrice and _ConfirmationCharges all map to money columns. No code here links
   ''' them. For example, UnitPrice 12.50 with Quantity 4 leaves Amount at whatever was last
   ''' assigned, not 50.00.
   ''' </summary>
   Private _Amount As Nullable(Of Decimal)
   Private _Specification As String
   Private _UnitPrice As Nullable(Of Decimal)
   ''' <summary>
   ''' If a caller multiplies UnitPrice by Quantity, VB lifts the operation over Nullable. When
   ''' either operand is Nothing the product is Nothing rather than zero, so totals built from these
   ''' fields need HasValue checks first.
   ''' </summary>
   Private _Quantity As Nullable(Of Integer)
   ''' <summary>
   ''' _LCExpiryDate and _LCPeriod are stored separately. Nothing in this class derives one from the
   ''' other, so changing the period leaves the expiry date as it was, and the reverse.
   ''' </summary>
   Private _LCExpiryDate As Nullable(Of DateTime)
   Private _LCPeriod As Nullable(Of Integer)
   ''' <summary>
   ''' _DeliveryDate, _DispatchFor and _DispatchOn are all nullable and unchecked. No ordering
   ''' against LCDate or LCExpiryDate is enforced here, so a dispatch date after expiry can be
   ''' stored.
   ''' </summary>
   Private _DeliveryDate As Nullable(Of DateTime)
   Private _DispatchFor As String
   Private _DispatchOn As Nullable(Of DateTime)
   Private _Consignee As String
   Private _UltimateConsignee As String
   ''' <summary>
   ''' Nullable money field. Nothing here means no charge was recorded, which is not the same as a
   ''' stored 0.00, and arithmetic on it yields Nothing.
   ''' </summary>
   Private _ConfirmationCharges As Nullable(Of Decimal)
   Private _Remarks As String
   ''' <summary>
   ''' Three-state value whose column allows only two. A new object starts as Nothing, so the caller
   ''' must choose True or False before the NOT NULL bit column will take it.
   ''' </summary>
   Private _PassFlag As Nullable(Of Boolean)
   ''' <summary>
   ''' _AuthorizedBy, _EnteredBy and the audit user fields are plain integers. Their attributes set
   ''' IsForeignKey to False, so the metadata records no link to another table for these numbers.
   ''' </summary>
   Private _AuthorizedBy As Nullable(Of Integer)
   Private _EnteredBy As Nullable(Of Integer)
   ''' <summary>
   ''' _LCClose and _LCClosingDate are independent fields. Each setter assigns only its own field,
   ''' so the caller must set both together if they are meant to agree.
   ''' </summary>
   Private _LCClose As Nullable(Of Boolean)
   Private _LCClosingDate As Nullable(Of DateTime)
   ''' <summary>
   ''' Backs the NOT NULL LCDate column. No code here compares it with LCExpiryDate, so an expiry
   ''' earlier than the LC date is accepted and stored.
   ''' </summary>
   Private _LCDate As Nullable(Of DateTime)
   ''' <summary>
   ''' The four audit fields start as Nothing and are never filled automatically by this class.
   ''' CreatedBy and CreatedOn map to NOT NULL columns and need values on insert; the last-modified
   ''' pair is nullable.
   ''' </summary>
   Private _CreatedBy As Nullable(Of Integer)
   Private _CreatedOn As Nullable(Of DateTime)
   Private _LastModifyBy As Nullable(Of Integer)
   Private _LastModifiedOn As Nullable(Of DateTime)
   ''' <summary>
   ''' _LcTypeId and _LcStatus hold bare integers. No code here defines or checks which numbers are
   ''' valid, so any Integer, negative ones included, is stored as given.
   ''' </summary>
   Private _LcTypeId As Nullable(Of Integer)
   Private _LcDescription As String
   Private _LcStatus As Nullable(Of Integer)
   ''' <summary>
   ''' _PlaceOfExpiry and _LcDescription map to the two widest text columns with GoodsDescription,
   ''' at 1000 characters each. None of them is required.
   ''' </summary>
   Private _PlaceOfExpiry As String
   ''' <summary>
   ''' Kept apart from _Amount, so the currency travels only if the caller sets it. With a nullable
   ''' code and a required amount, a record can hold a figure whose currency is Nothing.
   ''' </summary>
   Private _CurrencyCode As String
   ''' <summary>
   ''' _ShipmentFrom and _ShipmentTo share a type and a 50-character size. They are adjacent in the
   ''' long constructor, so an argument swap compiles and passes every length rule unnoticed.
   ''' </summary>
   Private _ShipmentFrom As String
   Private _ShipmentTo As String
   ''' <summary>
   ''' Nullable date with no check against LCExpiryDate or DispatchOn. The class stores whatever
   ''' order of dates the caller supplies.
   ''' </summary>
   Private _LastShipmentDate As Nullable(Of DateTime)
   ''' <summary>
   ''' _NewShipmentPeriod and the two new-place fields sit beside the original shipment fields, with
   ''' no code copying or comparing them. Each group changes only when it is assigned directly.
   ''' </summary>
   Private _NewShipmentPeriod As Nullable(Of Integer)
   Private _NewPlaceOfLoading As String
   Private _NewPlaceOfDischarge As String
   ''' <summary>
   ''' Both account-number fields are strings so leading zeros survive. They hold at most 15
   ''' characters each when stored, and no format is checked here.
   ''' </summary>
   Private _PrincipleAccountNo As String
   Private _FeeAccountNo As String
   ''' <summary>
   ''' The three Boolean flags in this block are nullable to match their nullable bit columns.
   ''' Nothing is a valid stored state for each of them, distinct from False.
   ''' </summary>
   Private _IsImport As Nullable(Of Boolean)
   Private _GoodsDescription As String
   ''' <summary>
   ''' The beneficiary bank name and address are free text, kept apart from the beneficiary's own
   ''' name and address block. Neither bank field is required.
   ''' </summary>
   Private _BeneficiaryBankAddress As String
   Private _BeneficiaryBankName As String
   Private _IsPartShipments As Nullable(Of Boolean)
   Private _IsTransshipment As Nullable(Of Boolean)
   ''' <summary>
   ''' Last field, and last in the constructor's parameter list. A new column added after it must be
   ''' appended at the same end in the fields, parameters and assignments.
   ''' </summary>
   Private _ShipmentTerms As String
#End Region
#Region "Constructors"
   ''' <summary>
   ''' Leaves every field Nothing. The columns marked AllowDbNull:=False need values before the
   ''' record is written: LCReferenceNo, ApplicantName, ApplicantAddrLine1, BeneficiaryName,
   ''' BeneficiaryAddrLine1, Amount, LCExpiryDate, PassFlag, EnteredBy, LCDate, CreatedBy and
   ''' CreatedOn. None of them has a default recorded in the metadata.
   ''' </summary>
   Public Sub New()
   End Sub
   ''' <summary>
   ''' Arguments are positional and follow the order of the field declarations. Many neighbours
   ''' share a type: runs of String, of Nullable(Of Integer) and of Nullable(Of DateTime). Swapping
   ''' two of them still compiles and quietly stores each value under the other column. Examples are
   ''' CreatedBy and LastModifyBy, or ShipmentFrom and ShipmentTo. When a column is added, its
   ''' parameter, field and assignment must go in at matching positions, and every call that uses
   ''' this overload must be updated.
   ''' </summary>
   Public Sub New(ByVal lcapplicationid As Nullable(Of Integer),ByVal lcreferenceno As String,ByVal applicantname As String,ByVal applicantaddrline1 As String,ByVal applicantaddrline2 As String,ByVal applicantaddrline3 As String,ByVal beneficiaryname As String,ByVal beneficiaryaddrline1 As String,ByVal beneficiaryaddrline2 As String,ByVal beneficiaryaddrline3 As String,ByVal amount As Nullable(Of Decimal),ByVal specification As String,ByVal unitprice As Nullable(Of Decimal),ByVal quantity As Nullable(Of Integer),ByVal lcexpirydate As Nullable(Of DateTime),ByVal lcperiod As Nullable(Of Integer),ByVal deliverydate As Nullable(Of DateTime),ByVal dispatchfor As String,ByVal dispatchon As Nullable(Of DateTime),ByVal consignee As String,ByVal ultimateconsignee As String,ByVal confirmationcharges As Nullable(Of Decimal),ByVal remarks As String,ByVal passflag As Nullable(Of Boolean),ByVal authorizedby As Nullable(Of Integer),ByVal enteredby As Nullable(Of Integer),ByVal lcclose As Nullable(Of Boolean),ByVal lcclosingdate As Nullable(Of DateTime),ByVal lcdate As Nullable(Of DateTime),ByVal createdby As Nullable(Of Integer),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifyby As Nullable(Of Integer),ByVal lastmodifiedon As Nullable(Of DateTime),ByVal lctypeid As Nullable(Of Integer),ByVal lcdescription As String,ByVal lcstatus As Nullable(Of Integer),ByVal placeofexpiry As String,ByVal currencycode As String,ByVal shipmentfrom As String,ByVal shipmentto As String,ByVal lastshipmentdate As Nullable(Of DateTime),ByVal newshipmentperiod As Nullable(Of Integer),ByVal newplaceofloading As String,ByVal newplaceofdischarge As String,ByVal principleaccountno As String,ByVal feeaccountno As String,ByVal isimport As Nullable(Of Boolean),ByVal goodsdescription As String,ByVal beneficiarybankaddress As String,ByVal beneficiarybankname As String,ByVal ispartshipments As Nullable(Of Boolean),ByVal istransshipment As Nullable(Of Boolean),ByVal shipmentterms As String)
      ' The constructor writes backing fields directly rather than calling properties. An override
      ' of any Overridable setter in a subclass therefore does not run for values passed here.
      ' Passing Nothing as the first argument keeps the unsaved state described at
      ' LCApplicationId.
      _LCApplicationId = lcapplicationid
      ' VB names are case-insensitive, so inside this constructor each lowercase parameter hides
      ' the property of the same name. That is why these lines target the underscore fields.
      ' Writing LCReferenceNo = lcreferenceno here would assign the parameter to itself and leave
      ' the field Nothing.
      _LCReferenceNo = lcreferenceno
      ' The applicant name is the third argument, after the key and reference number. Both
      ' neighbours are Strings, so a misplaced value compiles.
      _ApplicantName = applicantname
      _ApplicantAddrLine1 = applicantaddrline1
      _ApplicantAddrLine2 = applicantaddrline2
      _ApplicantAddrLine3 = applicantaddrline3
      ' The beneficiary block starts at the seventh argument, directly after the applicant's third
      ' address line. All seven of these arguments are Strings, so misordering them compiles
      ' without warning.
      _BeneficiaryName = beneficiaryname
      _BeneficiaryAddrLine1 = beneficiaryaddrline1
      _BeneficiaryAddrLine2 = beneficiaryaddrline2
      _BeneficiaryAddrLine3 = beneficiaryaddrline3
      ' The amount passes straight through. Nothing is accepted even though the column is NOT
      ' NULL, and a value beyond the money range is not caught until it is converted for the
      ' database.
      _Amount = amount
      _Specification = specification
      ' UnitPrice and Quantity are the 13th and 14th arguments, a Decimal? and an Integer?. VB
      ' widens an Integer argument to Decimal, so a quantity placed in the price slot still
      ' compiles.
      _UnitPrice = unitprice
      _Quantity = quantity
      ' LCExpiryDate is the 15th argument and LCPeriod the 16th. Each is stored as given, with no
      ' derivation between them.
      _LCExpiryDate = lcexpirydate
      _LCPeriod = lcperiod
      _DeliveryDate = deliverydate
      _DispatchFor = dispatchfor
      _DispatchOn = dispatchon
      _Consignee = consignee
      _UltimateConsignee = ultimateconsignee
      _ConfirmationCharges = confirmationcharges
      _Remarks = remarks
      ' PassFlag is passed through unchanged. Supplying Nothing, or omitting a value by passing
      ' Nothing, yields an object that the NOT NULL bit column cannot take until the flag is set.
      _PassFlag = passflag
      _AuthorizedBy = authorizedby
      ' EnteredBy is the 26th argument, next to AuthorizedBy, both Integer?. Callers can use named
      ' arguments such as enteredby:=5 so that a swap cannot pass silently.
      _EnteredBy = enteredby
      _LCClose = lcclose
      _LCClosingDate = lcclosingdate
      _LCDate = lcdate
      ' CreatedBy, CreatedOn, LastModifyBy and LastModifiedOn arrive as the 30th to 33rd
      ' arguments. Only the first two are required by their columns.
      _CreatedBy = createdby
      _CreatedOn = createdon
      _LastModifyBy = lastmodifyby
      _LastModifiedOn = lastmodifiedon
      ' LcTypeId and LcStatus are both Integer? and sit two places apart, with LcDescription
      ' between them. Their numeric values are copied unchecked.
      _LcTypeId = lctypeid
      _LcDescription = lcdescription
      _LcStatus = lcstatus
      _PlaceOfExpiry = placeofexpiry
      _CurrencyCode = currencycode
      ' ShipmentFrom is the 39th argument and ShipmentTo the 40th. See the field comment on swaps.
      _ShipmentFrom = shipmentfrom
      _ShipmentTo = shipmentto
      _LastShipmentDate = lastshipmentdate
      _NewShipmentPeriod = newshipmentperiod
      _NewPlaceOfLoading = newplaceofloading
      _NewPlaceOfDischarge = newplaceofdischarge
      ' The account numbers are passed as strings, so a caller that builds them from numbers has
      ' already lost any leading zeros before this point.
      _PrincipleAccountNo = principleaccountno
      _FeeAccountNo = feeaccountno
      ' The three Boolean flags are the 47th, 51st and 52nd arguments. Nothing passes through as
      ' the unset state for each of them.
      _IsImport = isimport
      _GoodsDescription = goodsdescription
      _BeneficiaryBankAddress = beneficiarybankaddress
      _BeneficiaryBankName = beneficiarybankname
      _IsPartShipments = ispartshipments
      _IsTransshipment = istransshipment
      ' Last assignment. Every one of the 53 parameters is copied to exactly one field, in
      ' declaration order, with no defaults filled in.
      _ShipmentTerms = shipmentterms
   End Sub
#End Region
#Region "Methods"
#End Region
#Region "Public Properties"
''' <summary>
''' The database generates this key on insert, since the column is an identity, auto-increment
''' primary key. The metadata also marks it read-only. An identity column does not accept a
''' caller-supplied value on an ordinary insert. So a new record carries Nothing here until the row
''' has been saved and the key read back. Code that tests HasValue to tell a new record from a
''' stored one relies on that.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LCApplicationId() As Nullable(Of Integer) 
    Get
      ' Returns Nothing until a key is assigned. Reading .Value on an unsaved record throws
      ' InvalidOperationException, so callers should test HasValue first.
      Return _LCApplicationId
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' Accepts any value, including one on a record that was never saved. After that, a HasValue
      ' test treats the object as stored.
      _LCApplicationId = value
    End Set
End Property

''' <summary>
''' The metadata does not mark this column unique, so nothing in this class stops two records from
''' sharing a reference number. It is varchar, which is non-Unicode: characters outside the column's
''' code page may be replaced when stored.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="LCReferenceNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property LCReferenceNo() As String 
    Get
      ' Returns the stored reference unchanged. A value longer than 100 characters set earlier
      ' comes back here in full, because nothing truncates it before it is saved.
      Return _LCReferenceNo
    End Get
    Set(ByVal value As String)
      ' The setter stores the value exactly as given. Neither the 100-character limit nor the NOT
      ' NULL rule from the attribute is checked here.
      _LCReferenceNo = value
    End Set
End Property

''' <summary>
''' Up to 250 characters in a non-Unicode varchar column, and NOT NULL.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantName", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ApplicantName() As String 
    Get
      ' Returns Nothing for a new object built with the parameterless constructor, since no
      ' default name is filled in.
      Return _ApplicantName
    End Get
    Set(ByVal value As String)
      ' Like every setter in this class, this is a plain assignment: no length, NOT NULL or format
      ' check, and no change notification.
      _ApplicantName = value
    End Set
End Property

''' <summary>
''' Required first address line, 100 characters. The attribute records the column name separately
''' from the property name, so renaming the property leaves ColumnName unchanged.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantAddrLine1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ApplicantAddrLine1() As String 
    Get
      Return _ApplicantAddrLine1
    End Get
    Set(ByVal value As String)
      _ApplicantAddrLine1 = value
    End Set
End Property

''' <summary>
''' Optional second line, 100 characters, AllowDbNull True. Nothing here is storable as NULL.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantAddrLine2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ApplicantAddrLine2() As String 
    Get
      Return _ApplicantAddrLine2
    End Get
    Set(ByVal value As String)
      _ApplicantAddrLine2 = value
    End Set
End Property

''' <summary>
''' Optional third line, with the same size and nullability as the second.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantAddrLine3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ApplicantAddrLine3() As String 
    Get
      Return _ApplicantAddrLine3
    End Get
    Set(ByVal value As String)
      _ApplicantAddrLine3 = value
    End Set
End Property

''' <summary>
''' Up to 250 characters in a non-Unicode varchar column, and NOT NULL.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryName", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property BeneficiaryName() As String 
    Get
      ' Returns the stored name exactly as set, with no trimming or case change.
      Return _BeneficiaryName
    End Get
    Set(ByVal value As String)
      _BeneficiaryName = value
    End Set
End Property

''' <summary>
''' Required like the applicant's first line, at the same 100-character size.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryAddrLine1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property BeneficiaryAddrLine1() As String 
    Get
      Return _BeneficiaryAddrLine1
    End Get
    Set(ByVal value As String)
      _BeneficiaryAddrLine1 = value
    End Set
End Property

''' <summary>
''' Optional, 100 characters, matching ApplicantAddrLine2.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryAddrLine2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property BeneficiaryAddrLine2() As String 
    Get
      Return _BeneficiaryAddrLine2
    End Get
    Set(ByVal value As String)
      _BeneficiaryAddrLine2 = value
    End Set
End Property

''' <summary>
''' Optional, 100 characters, matching ApplicantAddrLine3.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryAddrLine3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property BeneficiaryAddrLine3() As String 
    Get
      Return _BeneficiaryAddrLine3
    End Get
    Set(ByVal value As String)
      _BeneficiaryAddrLine3 = value
    End Set
End Property

''' <summary>
''' SQL money keeps four decimal places, so 1234.56789 is stored as 1234.5679. Its range is about
''' plus or minus 922 trillion, far narrower than Decimal, and converting a larger Decimal to
''' SqlMoney raises an OverflowException. The column is NOT NULL, although the property accepts
''' Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property Amount() As Nullable(Of Decimal) 
    Get
      ' Returns Nothing when unset. GetValueOrDefault then gives 0, which cannot be told apart
      ' from a stored zero amount.
      Return _Amount
    End Get
    Set(ByVal value As Nullable(Of Decimal))
      ' Stores full Decimal precision in memory. Rounding to four places happens only in the
      ' database, so a value read back after a save can differ from the one set here.
      _Amount = value
    End Set
End Property

''' <summary>
''' Optional text up to 150 characters, a width no other column in this record uses.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Specification", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property Specification() As String 
    Get
      Return _Specification
    End Get
    Set(ByVal value As String)
      _Specification = value
    End Set
End Property

''' <summary>
''' Same money limits as Amount: four decimal places and the narrower range. Unlike Amount, the
''' column accepts NULL.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="UnitPrice", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property UnitPrice() As Nullable(Of Decimal) 
    Get
      ' Returns Nothing when no price was recorded. Unit price times quantity is then Nothing as
      ' well.
      Return _UnitPrice
    End Get
    Set(ByVal value As Nullable(Of Decimal))
      ' No sign check: negative and zero prices are stored as given.
      _UnitPrice = value
    End Set
End Property

''' <summary>
''' A 32-bit int column, nullable, so the largest storable value is 2,147,483,647.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property Quantity() As Nullable(Of Integer) 
    Get
      ' Returns Nothing when unset. Comparisons such as Quantity > 0 on Nothing yield Nothing,
      ' which an If treats as False.
      Return _Quantity
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' No range check: zero or negative quantities are kept as given.
      _Quantity = value
    End Set
End Property

''' <summary>
''' SQL datetime keeps time in steps of 1/300 second, so milliseconds are rounded to .000, .003 or
''' .007. For example, 23:59:59.999 is stored as midnight of the following day, which moves an
''' end-of-day expiry forward by a date. Its earliest date is also later than DateTime.MinValue, so
''' an unset DateTime cannot be stored, while Nothing can. This column is NOT NULL.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LCExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LCExpiryDate() As Nullable(Of DateTime) 
    Get
      ' The datetime column keeps no time zone or Kind, so a Utc value and a Local value with the
      ' same clock reading are stored alike.
      Return _LCExpiryDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' No check against LCDate or LastShipmentDate; any ordering of the dates is accepted here.
      _LCExpiryDate = value
    End Set
End Property

''' <summary>
''' Nullable int, not derived from or checked against LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LCPeriod() As Nullable(Of Integer) 
    Get
      Return _LCPeriod
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' Assigning a period does not touch LCExpiryDate.
      _LCPeriod = value
    End Set
End Property

''' <summary>
''' Nullable, with the same datetime rounding and range limits as LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DeliveryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property DeliveryDate() As Nullable(Of DateTime) 
    Get
      Return _DeliveryDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Stored as given, including a date before LCDate.
      _DeliveryDate = value
    End Set
End Property

''' <summary>
''' Optional text up to 100 characters.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="DispatchFor", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property DispatchFor() As String 
    Get
      Return _DispatchFor
    End Get
    Set(ByVal value As String)
      _DispatchFor = value
    End Set
End Property

''' <summary>
''' Nullable, with the same datetime rounding and range limits as LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DispatchOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property DispatchOn() As Nullable(Of DateTime) 
    Get
      Return _DispatchOn
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Stored independently of DeliveryDate; no ordering between the two is enforced.
      _DispatchOn = value
    End Set
End Property

''' <summary>
''' Optional text up to 250 characters, the same size as UltimateConsignee.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Consignee", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property Consignee() As String 
    Get
      Return _Consignee
    End Get
    Set(ByVal value As String)
      _Consignee = value
    End Set
End Property

''' <summary>
''' Optional, 250 characters, never filled from Consignee; when the two should match, both must be
''' set.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="UltimateConsignee", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property UltimateConsignee() As String 
    Get
      Return _UltimateConsignee
    End Get
    Set(ByVal value As String)
      _UltimateConsignee = value
    End Set
End Property

''' <summary>
''' Same money limits as Amount, and nullable.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ConfirmationCharges", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
Public Overridable Property ConfirmationCharges() As Nullable(Of Decimal) 
    Get
      ' Returns Nothing when no charge was recorded. Adding it to Amount then yields Nothing
      ' rather than Amount.
      Return _ConfirmationCharges
    End Get
    Set(ByVal value As Nullable(Of Decimal))
      _ConfirmationCharges = value
    End Set
End Property

''' <summary>
''' Optional free text up to 250 characters.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property Remarks() As String 
    Get
      Return _Remarks
    End Get
    Set(ByVal value As String)
      _Remarks = value
    End Set
End Property

''' <summary>
''' The bit column is NOT NULL, but the property is Nullable(Of Boolean), so Nothing must become
''' True or False before saving. In VB, If PassFlag Then treats Nothing as False. Both PassFlag =
''' False and Not PassFlag also give Nothing rather than True, so none of these tests tells unset
''' from False; use HasValue.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property PassFlag() As Nullable(Of Boolean) 
    Get
      ' Returns Nothing on a new object. Reading .Value without a HasValue check throws
      ' InvalidOperationException.
      Return _PassFlag
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      ' Accepts Nothing even though the column does not; the value is not checked until the
      ' database sees it.
      _PassFlag = value
    End Set
End Property

''' <summary>
''' Nullable, so a record can be stored with no value here.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AuthorizedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property AuthorizedBy() As Nullable(Of Integer) 
    Get
      Return _AuthorizedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' May stay Nothing on a stored record, since its column allows NULL.
      _AuthorizedBy = value
    End Set
End Property

''' <summary>
''' NOT NULL, unlike AuthorizedBy just above, which may stay Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property EnteredBy() As Nullable(Of Integer) 
    Get
      Return _EnteredBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' Stored as given. A Nothing here leaves the record unsaveable against the NOT NULL column.
      _EnteredBy = value
    End Set
End Property

''' <summary>
''' The class does not tie LCClose to LCClosingDate, and setting one leaves the other unchanged.
''' Both columns are nullable, so a closed flag without a closing date, or the reverse, is storable.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="LCClose", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property LCClose() As Nullable(Of Boolean) 
    Get
      Return _LCClose
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      ' Setting True here leaves LCClosingDate as it was.
      _LCClose = value
    End Set
End Property

''' <summary>
''' Nullable, with the same datetime rounding and range limits as LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LCClosingDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LCClosingDate() As Nullable(Of DateTime) 
    Get
      Return _LCClosingDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Setting a date here leaves LCClose as it was.
      _LCClosingDate = value
    End Set
End Property

''' <summary>
''' NOT NULL, with the same datetime rounding and range limits as LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LCDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LCDate() As Nullable(Of DateTime) 
    Get
      Return _LCDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Required date. Nothing is accepted here but conflicts with the column on save.
      _LCDate = value
    End Set
End Property

''' <summary>
''' NOT NULL, with no database default in the metadata, so creating a record without it conflicts
''' with the column.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property CreatedBy() As Nullable(Of Integer) 
    Get
      Return _CreatedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' Stored as given. No value is filled in automatically from the current user.
      _CreatedBy = value
    End Set
End Property

''' <summary>
''' NOT NULL, with no database default in the metadata, so the caller must supply it. It follows the
''' datetime rounding described at LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property CreatedOn() As Nullable(Of DateTime) 
    Get
      Return _CreatedOn
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Stored as given. No value is filled in automatically from the clock, so the caller must
      ' set it before the first save.
      _CreatedOn = value
    End Set
End Property

''' <summary>
''' No property setter in this class touches LastModifyBy or LastModifiedOn. They change only when
''' assigned directly.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LastModifyBy() As Nullable(Of Integer) 
    Get
      Return _LastModifyBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' May stay Nothing, since its column allows NULL; it changes only when assigned.
      _LastModifyBy = value
    End Set
End Property

''' <summary>
''' Nullable, with the same datetime rounding and range limits as LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime) 
    Get
      Return _LastModifiedOn
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Stored as given. Nothing here refreshes it when other properties change.
      _LastModifiedOn = value
    End Set
End Property

''' <summary>
''' Nullable int with IsForeignKey False, so the metadata names no table that defines valid type
''' numbers.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LcTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LcTypeId() As Nullable(Of Integer) 
    Get
      Return _LcTypeId
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' Any Integer is stored as given, with no lookup against a list of types.
      _LcTypeId = value
    End Set
End Property

''' <summary>
''' Up to 1000 characters, the widest text column in this record, shared with PlaceOfExpiry and
''' GoodsDescription.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="LcDescription", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property LcDescription() As String 
    Get
      Return _LcDescription
    End Get
    Set(ByVal value As String)
      ' Stored up to 1000 characters on save. Nothing and longer values are passed along unchanged
      ' here.
      _LcDescription = value
    End Set
End Property

''' <summary>
''' Nullable int. An If comparing LcStatus with a number on Nothing sees Nothing and takes the False
''' branch.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LcStatus", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property LcStatus() As Nullable(Of Integer) 
    Get
      Return _LcStatus
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' No transition rule is enforced: any status may replace any other.
      _LcStatus = value
    End Set
End Property

''' <summary>
''' Optional text up to 1000 characters, as wide as LcDescription.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="PlaceOfExpiry", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property PlaceOfExpiry() As String 
    Get
      Return _PlaceOfExpiry
    End Get
    Set(ByVal value As String)
      _PlaceOfExpiry = value
    End Set
End Property

''' <summary>
''' Holds at most three characters. It is nullable while Amount is required, so an amount can be
''' stored without any currency attached.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="CurrencyCode", ColumnOrdinal:=0, ColumnSize:=3, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property CurrencyCode() As String 
    Get
      ' Returns the code exactly as set, in whatever letter case the caller used.
      Return _CurrencyCode
    End Get
    Set(ByVal value As String)
      ' Neither the three-character limit nor any code format is checked here.
      _CurrencyCode = value
    End Set
End Property

''' <summary>
''' Up to 50 characters, half the width of NewPlaceOfLoading and NewPlaceOfDischarge.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ShipmentFrom", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ShipmentFrom() As String 
    Get
      Return _ShipmentFrom
    End Get
    Set(ByVal value As String)
      ' Stored as given. The paired ShipmentTo is not checked or changed.
      _ShipmentFrom = value
    End Set
End Property

''' <summary>
''' Same 50-character optional column as ShipmentFrom.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ShipmentTo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ShipmentTo() As String 
    Get
      Return _ShipmentTo
    End Get
    Set(ByVal value As String)
      _ShipmentTo = value
    End Set
End Property

''' <summary>
''' Nullable, with the same datetime rounding and range limits as LCExpiryDate.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastShipmentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
Public Overridable Property LastShipmentDate() As Nullable(Of DateTime) 
    Get
      Return _LastShipmentDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      ' Stored as given, with no check that it falls on or before LCExpiryDate.
      _LastShipmentDate = value
    End Set
End Property

''' <summary>
''' Nullable int kept apart from LCPeriod; neither is derived from the other.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NewShipmentPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
Public Overridable Property NewShipmentPeriod() As Nullable(Of Integer) 
    Get
      Return _NewShipmentPeriod
    End Get
    Set(ByVal value As Nullable(Of Integer))
      ' Assigning it does not change LastShipmentDate or any other date field.
      _NewShipmentPeriod = value
    End Set
End Property

''' <summary>
''' Optional, 100 characters, twice the width of ShipmentFrom.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="NewPlaceOfLoading", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property NewPlaceOfLoading() As String 
    Get
      Return _NewPlaceOfLoading
    End Get
    Set(ByVal value As String)
      ' Never copied from ShipmentFrom; it changes only when set directly.
      _NewPlaceOfLoading = value
    End Set
End Property

''' <summary>
''' Optional, 100 characters, the same size as NewPlaceOfLoading.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="NewPlaceOfDischarge", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property NewPlaceOfDischarge() As String 
    Get
      Return _NewPlaceOfDischarge
    End Get
    Set(ByVal value As String)
      ' Never copied from ShipmentTo; it changes only when set directly.
      _NewPlaceOfDischarge = value
    End Set
End Property

''' <summary>
''' Kept as text, at most 15 characters, so leading zeros survive. Converting it to a number would
''' drop them, and so would sorting numerically.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="PrincipleAccountNo", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property PrincipleAccountNo() As String 
    Get
      Return _PrincipleAccountNo
    End Get
    Set(ByVal value As String)
      ' Stored exactly as given, with no length or digit check.
      _PrincipleAccountNo = value
    End Set
End Property

''' <summary>
''' Same rules as PrincipleAccountNo: up to 15 characters, and leading zeros are kept only as long
''' as it stays a string.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="FeeAccountNo", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property FeeAccountNo() As String 
    Get
      Return _FeeAccountNo
    End Get
    Set(ByVal value As String)
      ' Independent of PrincipleAccountNo; the two may hold the same number.
      _FeeAccountNo = value
    End Set
End Property

''' <summary>
''' Nothing is a third state, distinct from False. Not IsImport on Nothing gives Nothing, which an
''' If treats as False, so test HasValue first.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsImport", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property IsImport() As Nullable(Of Boolean) 
    Get
      Return _IsImport
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      ' Accepts Nothing, True or False, and all three are storable.
      _IsImport = value
    End Set
End Property

''' <summary>
''' Up to 1000 characters in a non-Unicode varchar column, and nullable.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="GoodsDescription", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property GoodsDescription() As String 
    Get
      Return _GoodsDescription
    End Get
    Set(ByVal value As String)
      ' Stored as given; the 1000-character limit is not checked here.
      _GoodsDescription = value
    End Set
End Property

''' <summary>
''' Up to 200 characters, while BeneficiaryBankName allows 100.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryBankAddress", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property BeneficiaryBankAddress() As String 
    Get
      Return _BeneficiaryBankAddress
    End Get
    Set(ByVal value As String)
      ' Optional text, stored as given.
      _BeneficiaryBankAddress = value
    End Set
End Property

''' <summary>
''' Optional, 100 characters, half the width of BeneficiaryBankAddress.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryBankName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property BeneficiaryBankName() As String 
    Get
      Return _BeneficiaryBankName
    End Get
    Set(ByVal value As String)
      ' Never filled from BeneficiaryName; the bank and the beneficiary are set separately.
      _BeneficiaryBankName = value
    End Set
End Property

''' <summary>
''' Nothing is a third state, distinct from False. Test HasValue before relying on it in an If.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsPartShipments", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property IsPartShipments() As Nullable(Of Boolean) 
    Get
      Return _IsPartShipments
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      ' Accepts Nothing, True or False; all three are storable.
      _IsPartShipments = value
    End Set
End Property

''' <summary>
''' Nothing is a third state, distinct from False. Test HasValue before relying on it in an If.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsTransshipment", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
Public Overridable Property IsTransshipment() As Nullable(Of Boolean) 
    Get
      Return _IsTransshipment
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      ' Independent of IsPartShipments; neither setter changes the other flag.
      _IsTransshipment = value
    End Set
End Property

''' <summary>
''' Optional text up to 100 characters, the last column mapped by this class.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ShipmentTerms", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
Public Overridable Property ShipmentTerms() As String 
    Get
      Return _ShipmentTerms
    End Get
    Set(ByVal value As String)
      ' Plain assignment, the last setter in the class; like the others it runs no checks.
      _ShipmentTerms = value
    End Set
End Property

#End Region
End Class
End Namespace
