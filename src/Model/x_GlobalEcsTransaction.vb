' Holds one row of the ECS transaction table as an in-memory record made of twenty nullable
' fields. Each field is exposed through an Overridable property whose getter and setter pass the
' value straight through, with no checks or conversion. Each property carries
' AdDbColumnInfoAttribute metadata naming its column, database type, size, nullability and key
' role. Objects are built either empty, with every field Nothing, or with the twenty-argument
' constructor that fills every field at once. No member reads another, so properties may be set
' and read in any order.
Namespace Model
'''<summary>
''' Object representation of ecs transaction parameters table.Contains parameters for transaction.
'''</summary>
Public Class x_GlobalEcsTransaction
    Inherits AdEntity

#Region "Member Variables"
	
	''' <summary>
	''' Row key; on an object built with the parameterless constructor it stays Nothing until
	''' something assigns it.
	''' </summary>
	Private _GlobalEcsTransactionId As Nullable(Of Int32)
	
	''' <summary>
	''' Lot number; as a nullable integer, Nothing means no lot is recorded, which is distinct from
	''' a lot value of zero.
	''' </summary>
	Private _EcsLotNumber As Nullable(Of Int32)
	
	''' <summary>
	''' Only this field's property attribute declares a foreign key, to GlobalEcsMandateId in
	''' x_GlobalEcsMandate. The class itself never checks that the referenced row exists.
	''' </summary>
	Private _GlobalEcsMandateId As Nullable(Of Int32)
	
	''' <summary>
	''' Schedule key; its attribute carries no foreign-key metadata, so nothing in this class links
	''' it to another table.
	''' </summary>
	Private _GlobalEcsScheduleId As Nullable(Of Int32)
	
	''' <summary>
	''' OrgElementId and the SourceOrgElementId field below are independent; the class never
	''' compares them or copies one into the other.
	''' </summary>
	Private _OrgElementId As Nullable(Of Int32)
	
	Private _SourceOrgElementId As Nullable(Of Int32)
	
	''' <summary>
	''' Transaction date; Nothing means no date has been set, which is distinct from
	''' DateTime.MinValue.
	''' </summary>
	Private _EcsTransactionDate As Nullable(Of DateTime)
	
	''' <summary>
	''' Held as an integer rather than a Boolean, so any Int32 fits; the class attaches no meaning
	''' to particular values.
	''' </summary>
	Private _PassFlag As Nullable(Of Int32)
	
	''' <summary>
	''' Any Int32 is accepted; the class defines no set of allowed transaction types.
	''' </summary>
	Private _TransactionType As Nullable(Of Int32)
	
	''' <summary>
	''' Plain string whose attribute gives a varchar column size of 50; a Nothing value stays
	''' Nothing and is never turned into an empty string.
	''' </summary>
	Private _EcsFlag As String
	
	''' <summary>
	''' Reason key that may stay Nothing for rows that do not need one; no rule here ties it to
	''' PassFlag or TransactionType.
	''' </summary>
	Private _ChequeReturnReasonId As Nullable(Of Int32)
	
	''' <summary>
	''' Free-text string whose attribute gives a varchar column size of 3000; no length check
	''' happens in this class.
	''' </summary>
	Private _Remarks As String
	
	''' <summary>
	''' EnteredBy and the CreatedBy field below are separate values; neither is filled from the
	''' other.
	''' </summary>
	Private _EnteredBy As Nullable(Of Int32)
	
	''' <summary>
	''' The four audit fields from here to LastModifiedOn are plain storage. Nothing in this class
	''' stamps the current user or time into them, so whoever saves the object must set them.
	''' </summary>
	Private _CreatedBy As Nullable(Of Int32)
	
	Private _CreatedOn As Nullable(Of DateTime)
	
	Private _LastModifiedBy As Nullable(Of Int32)
	
	Private _LastModifiedOn As Nullable(Of DateTime)
	
	''' <summary>
	''' Tri-state flag: True, False, or Nothing when verification status is unknown; callers must
	''' handle HasValue False before reading Value.
	''' </summary>
	Private _IsVerify As Nullable(Of Boolean)
	
	''' <summary>
	''' Amount and ReturnCharges are independent nullable Decimals; the class never adds, subtracts
	''' or compares them.
	''' </summary>
	Private _Amount As Nullable(Of Decimal)
	
	Private _ReturnCharges As Nullable(Of Decimal)
	
#End Region
#Region "Constructor"
	''' <summary>
	''' Leaves every field at its default. Each nullable property then reports HasValue False, and
	''' each string reads Nothing rather than an empty string.
	''' </summary>
	public Sub New()
		' Visual Basic requires the base constructor call to come first, so base-class setup runs
		' before this class does anything.
		MyBase.New
	End Sub
	
	''' <summary>
	''' Takes one argument per field, in the order the fields are declared. Many neighbouring
	''' parameters share the type Nullable(Of Int32), so two swapped positional arguments still
	''' compile and land in the wrong fields. Named arguments keep the mapping visible.
	''' </summary>
	public Sub New (
	ByVal globalecstransactionid As Nullable(Of Int32),
	ByVal ecslotnumber As Nullable(Of Int32),
	ByVal globalecsmandateid As Nullable(Of Int32),
	ByVal globalecsscheduleid As Nullable(Of Int32),
	ByVal orgelementid As Nullable(Of Int32),
	ByVal sourceorgelementid As Nullable(Of Int32),
	ByVal ecstransactiondate As Nullable(Of DateTime),
	ByVal passflag As Nullable(Of Int32),
	ByVal transactiontype As Nullable(Of Int32),
	ByVal ecsflag As String,
	ByVal chequereturnreasonid As Nullable(Of Int32),
	ByVal remarks As String,
	ByVal enteredby As Nullable(Of Int32),
	ByVal createdby As Nullable(Of Int32),
	ByVal createdon As Nullable(Of DateTime),
	ByVal lastmodifiedby As Nullable(Of Int32),
	ByVal lastmodifiedon As Nullable(Of DateTime),
	ByVal isverify As Nullable(Of Boolean),
	ByVal amount As Nullable(Of Decimal),
	ByVal returncharges As Nullable(Of Decimal))
		' The base constructor runs before the assignments below, as in the parameterless
		' constructor.
		MyBase.New
		
		' Arguments are stored exactly as given, with no range, length or null checks. For
		' example, passing Nothing first and 5 second yields an object whose
		' GlobalEcsTransactionId reports HasValue False and whose EcsLotNumber is 5.
		Me._GlobalEcsTransactionId = globalecstransactionid
		Me._EcsLotNumber = ecslotnumber
		Me._GlobalEcsMandateId = globalecsmandateid
		Me._GlobalEcsScheduleId = globalecsscheduleid
		Me._OrgElementId = orgelementid
		Me._SourceOrgElementId = sourceorgelementid
		Me._EcsTransactionDate = ecstransactiondate
		Me._PassFlag = passflag
		Me._TransactionType = transactiontype
		' Strings are assigned as passed, so a Nothing EcsFlag or Remarks stays Nothing.
		Me._EcsFlag = ecsflag
		Me._ChequeReturnReasonId = chequereturnreasonid
		Me._Remarks = remarks
		Me._EnteredBy = enteredby
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._IsVerify = isverify
		' Amount and ReturnCharges are copied separately; no total or net figure is computed at
		' construction.
		Me._Amount = amount
		Me._ReturnCharges = returncharges
	End Sub
#End Region
#Region "Public Properties"
    '''<summary>
    ''' Gets or sets GlobalEcsTransactionId.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=True, _
    IsIdentity:=True, _
    AllowDbNull:= false, _
    IsReadOnly:= True, _
    IsAutoIncrement:= True, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="GlobalEcsTransactionId", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property GlobalEcsTransactionId() As Nullable(Of Int32)
		Get
			' The attribute describes this column as the primary key and as an identity,
			' auto-incrementing, read-only and not-null column. This getter only returns the
			' field, so a new object reads Nothing here.
			Return Me._GlobalEcsTransactionId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Because the property is Overridable, a subclass can replace this setter; in this
			' class it only overwrites the field, even though the column metadata says read-only.
			Me._GlobalEcsTransactionId = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets EcsLotNumber.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="EcsLotNumber", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property EcsLotNumber() As Nullable(Of Int32)
		Get
			' Returns the stored lot number unchanged; Nothing is returned when no lot was set, so
			' callers should test HasValue first.
			Return Me._EcsLotNumber
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Accepts any Int32 or Nothing; negative or zero lot numbers are not rejected here.
			Me._EcsLotNumber = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets GlobalEcsMandateId.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="GlobalEcsMandateId", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    FkColumnName:="GlobalEcsMandateId", _
    FkTableName:="x_GlobalEcsMandate", _
    IsForeignKey:=True, _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing)> _
	Public Overridable Property GlobalEcsMandateId() As Nullable(Of Int32)
		Get
			' Key matching GlobalEcsMandateId in x_GlobalEcsMandate, according to the attribute's
			' foreign-key entries.
			Return Me._GlobalEcsMandateId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Changing this value only rewrites the field; no related mandate object is loaded or
			' updated.
			Me._GlobalEcsMandateId = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets GlobalEcsScheduleId.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="GlobalEcsScheduleId", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property GlobalEcsScheduleId() As Nullable(Of Int32)
		Get
			' Schedule key returned as stored; its attribute has IsForeignKey False, so no table
			' link is described for it.
			Return Me._GlobalEcsScheduleId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._GlobalEcsScheduleId = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets OrgElementId.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="OrgElementId", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property OrgElementId() As Nullable(Of Int32)
		Get
			' Returns the element id exactly as assigned; no lookup or default is applied when it
			' is Nothing.
			Return Me._OrgElementId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._OrgElementId = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets SourceOrgElementId.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="SourceOrgElementId", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property SourceOrgElementId() As Nullable(Of Int32)
		Get
			' Source element id, stored separately from OrgElementId; both may hold the same value
			' or differ, and the class does not care which.
			Return Me._SourceOrgElementId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._SourceOrgElementId = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets EcsTransactionDate.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.DateTime, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), _
    ColumnSize:=8, _
    ColumnName:="EcsTransactionDate", _
    ColumnOrdinal:=0, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    CoreDbType:="datetime", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property EcsTransactionDate() As Nullable(Of DateTime)
		Get
			' The attribute maps this to SQL datetime with precision 23 and scale 3. The DateTime
			' here keeps whatever ticks were assigned, because the class never rounds it to that
			' precision.
			Return Me._EcsTransactionDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			' No time zone or Kind conversion is applied; the value is stored exactly as the
			' caller supplies it.
			Me._EcsTransactionDate = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets PassFlag.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="PassFlag", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property PassFlag() As Nullable(Of Int32)
		Get
			' Integer flag returned unchanged; code that tests it must compare numbers, not
			' Booleans.
			Return Me._PassFlag
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._PassFlag = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets TransactionType.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="TransactionType", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property TransactionType() As Nullable(Of Int32)
		Get
			' Returned as assigned; Nothing means the type was never set.
			Return Me._TransactionType
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._TransactionType = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets EcsFlag.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.String, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.String), _
    ColumnSize:=50, _
    ColumnName:="EcsFlag", _
    ColumnOrdinal:=0, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    CoreDbType:="varchar", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property EcsFlag() As String
		Get
			' The attribute records a column size of 50. The getter returns the string as stored,
			' so a longer value set here is still returned in full.
			Return Me._EcsFlag
		End Get
		Set(ByVal value As String)
			' Stores the reference directly; no trimming, case change or length cut is applied.
			Me._EcsFlag = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets ChequeReturnReasonId.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="ChequeReturnReasonId", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property ChequeReturnReasonId() As Nullable(Of Int32)
		Get
			' Reason key returned as stored; Nothing when no reason was recorded.
			Return Me._ChequeReturnReasonId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._ChequeReturnReasonId = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets Remarks.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.String, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.String), _
    ColumnSize:=3000, _
    ColumnName:="Remarks", _
    ColumnOrdinal:=0, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    CoreDbType:="varchar", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property Remarks() As String
		Get
			' The attribute records a column size of 3000; the getter returns the whole stored
			' string with no truncation.
			Return Me._Remarks
		End Get
		Set(ByVal value As String)
			' Accepts Nothing, an empty string or text of any length; the value is stored as
			' given.
			Me._Remarks = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets EnteredBy.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="EnteredBy", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property EnteredBy() As Nullable(Of Int32)
		Get
			' Returns the stored user key; nothing here checks that it matches CreatedBy.
			Return Me._EnteredBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._EnteredBy = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets CreatedBy.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="CreatedBy", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property CreatedBy() As Nullable(Of Int32)
		Get
			' Audit key returned unchanged; Nothing when the object was built without one.
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Writing this does not touch CreatedOn; the pair must be set together by the caller
			' if both are needed.
			Me._CreatedBy = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets CreatedOn.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.DateTime, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), _
    ColumnSize:=8, _
    ColumnName:="CreatedOn", _
    ColumnOrdinal:=0, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    CoreDbType:="datetime", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			' Returns the creation time as assigned; the class never fills it with the current
			' time.
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._CreatedOn = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets LastModifiedBy.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    ColumnSize:=4, _
    ColumnName:="LastModifiedBy", _
    ColumnOrdinal:=0, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    CoreDbType:="int", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
		Get
			' Audit key returned as stored; Nothing means no modification was recorded.
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Setting this does not update LastModifiedOn; each audit field changes only through
			' its own setter.
			Me._LastModifiedBy = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets LastModifiedOn.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.DateTime, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), _
    ColumnSize:=8, _
    ColumnName:="LastModifiedOn", _
    ColumnOrdinal:=0, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    CoreDbType:="datetime", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			' Same datetime mapping as EcsTransactionDate; the stored value is not rounded to the
			' column precision by this class.
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._LastModifiedOn = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets IsVerify.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Boolean, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Boolean), _
    ColumnSize:=1, _
    ColumnName:="IsVerify", _
    ColumnOrdinal:=0, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    CoreDbType:="bit", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property IsVerify() As Nullable(Of Boolean)
		Get
			' Returns Nothing, True or False; reading Value when HasValue is False throws
			' InvalidOperationException, so test HasValue first.
			Return Me._IsVerify
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			' Assigning Nothing moves the flag back to the unknown state rather than to False.
			Me._IsVerify = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets Amount.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Decimal, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Decimal), _
    ColumnSize:=8, _
    ColumnName:="Amount", _
    ColumnOrdinal:=0, _
    NumericPrecision:=19, _
    NumericScale:=255, _
    CoreDbType:="money", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property Amount() As Nullable(Of Decimal)
		Get
			' The attribute maps this to SQL money (SqlMoney, precision 19). The Decimal here is
			' kept unrounded, so 12.34567 stays 12.34567 in the object.
			Return Me._Amount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			' Negative amounts and Nothing are both accepted; no sign or range check happens here.
			Me._Amount = value
		End Set
	End Property
    '''<summary>
    ''' Gets or sets ReturnCharges.
    '''</summary>  
    <AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Decimal, _
    IsPrimaryKey:=False, _
    IsIdentity:=False, _
    AllowDbNull:= true, _
    IsReadOnly:= False, _
    IsAutoIncrement:= False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Decimal), _
    ColumnSize:=8, _
    ColumnName:="ReturnCharges", _
    ColumnOrdinal:=0, _
    NumericPrecision:=19, _
    NumericScale:=255, _
    CoreDbType:="money", _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
    ColumnDescription:=Nothing, _
    IsUnique:=False, _
    IsKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing)> _
	Public Overridable Property ReturnCharges() As Nullable(Of Decimal)
		Get
			' Same money mapping as Amount; returned unchanged, or Nothing when no charge was
			' recorded, which is distinct from a charge of zero.
			Return Me._ReturnCharges
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			' Stores the charge independently of Amount; setting it does not alter Amount or any
			' total.
			Me._ReturnCharges = value
		End Set
	End Property
#End Region
End Class
End Namespace
