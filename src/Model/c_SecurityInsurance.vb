' Holds one security insurance row as an AdEntity subclass, pairing fifteen private fields with
' fifteen overridable properties of matching type. Each property is tagged with AdDbColumnInfo
' metadata: column name, database and provider types, size, precision and null rule.
' SecurityInsuranceId is flagged as the identity primary key, and SecurityTypeId as a foreign key
' to the SecurityTypeId column of c_SecurityType. Values enter through the fifteen-argument
' constructor or the individual setters. None of the accessors validates, converts or fills in a
' value, and that includes the created and modified fields.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql

Namespace Model
	
	Public Class C_SecurityInsurance
        Inherits AdEntity
		
        ''' <summary>
        ''' Every value-type field is Nullable, so any column can be unset in memory, even one whose
        ''' attribute forbids null.
        ''' </summary>
        Private _SecurityInsuranceId As Nullable(Of Integer)
        Private _RefId As Nullable(Of Integer)
        Private _SecurityTypeId As Nullable(Of Integer)
        Private _Name as String
        Private _Amount As Nullable(Of Decimal)
        Private _PremiumAmount As Nullable(Of Decimal)
        Private _ValidUpto As Nullable(Of Datetime)
        Private _RiskCoveredNature as String
        Private _ClaimReceived As Nullable(Of Decimal)
        Private _ClaimReceivedDate As Nullable(Of Datetime)
        Private _IsDeleted As Nullable(Of Boolean)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Datetime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Datetime)
		
		
#Region "Constructors"
		
		''' <summary>
		''' All fields start unset: Nullable fields have HasValue False and the two strings are
		''' Nothing.
		''' </summary>
		Public Sub New()
			'EMPTY CONSTRUCTOR
		End Sub
		
		''' <summary>
		''' The arguments are copied by position. Five are Nullable(Of Integer), three Nullable(Of
		''' Decimal) and four Nullable(Of DateTime). So a call that swaps, for example, amount and
		''' premiumamount still compiles, and each value lands in the other's field.
		''' </summary>
		Public Sub New(ByVal securityinsuranceid As Nullable(Of Integer), ByVal refid As Nullable(Of Integer), ByVal securitytypeid As Nullable(Of Integer), ByVal name As String, ByVal amount As Nullable(Of Decimal), ByVal premiumamount As Nullable(Of Decimal), ByVal validupto As Nullable(Of Datetime), ByVal riskcoverednature As String, ByVal claimreceived As Nullable(Of Decimal), ByVal claimreceiveddate As Nullable(Of Datetime), ByVal isdeleted As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Datetime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Datetime))
			Me._SecurityInsuranceId = securityinsuranceid
			Me._RefId = refid
			Me._SecurityTypeId = securitytypeid
			Me._Name = name
			Me._Amount = amount
			Me._PremiumAmount = premiumamount
			Me._ValidUpto = validupto
			Me._RiskCoveredNature = riskcoverednature
			Me._ClaimReceived = claimreceived
			Me._ClaimReceivedDate = claimreceiveddate
			Me._IsDeleted = isdeleted
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
		
#End Region
	
''' <summary>
''' The attribute marks this as the identity, auto-increment, read-only primary key, but the setter
''' still assigns whatever it is passed. Precision 10 matches the ten digits of 2147483647.
''' </summary>
<AdDbColumnInfo("SecurityInsuranceId", DbType:=DbType.Int32, ColumnSize:=4,isidentity:=True,isautoincrement:=True, _
  DataType:=GetType(Integer), IsPrimaryKey:=True,IsReadOnly:=True,allowdbnull:=False, _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")>    _
Public Overridable Property SecurityInsuranceId() As Nullable(Of Integer)
    Get
        Return _SecurityInsuranceId
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _SecurityInsuranceId = value
    End Set
End Property


''' <summary>
''' Declared not-null, but unlike SecurityTypeId its attribute carries no foreign-key flags.
''' </summary>
<AdDbColumnInfo("RefId", DbType:=DbType.Int32, ColumnSize:=4, _
  DataType:=GetType(Integer), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),allowdbnull:=False, _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
Public Overridable Property RefId() As Nullable(Of Integer)
    Get
        Return _RefId
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _RefId = value
    End Set
End Property


''' <summary>
''' The foreign-key flags name c_SecurityType and its SecurityTypeId column. Nothing in this class
''' looks up or checks that the id exists there.
''' </summary>
<AdDbColumnInfo("SecurityTypeId", DbType:=DbType.Int32, ColumnSize:=4, _
  DataType:=GetType(Integer), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32) _
  ,IsForeignKey:=True,FKColumnName:="SecurityTypeId",FKTableName:="c_SecurityType",allowdbnull:=False, _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
Public Overridable Property SecurityTypeId() As Nullable(Of Integer)
    Get
        Return _SecurityTypeId
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _SecurityTypeId = value
    End Set
End Property


''' <summary>
''' The attribute allows up to 200 characters and no nulls. The setter checks neither, so an
''' over-long name is held unchanged.
''' </summary>
<adDbColumnInfo("Name",dbtype:=System.Data.DbType.String, columnsize:=200, _
  datatype:=GetType(String), _
  providerspecificdatatype:=GetType(SqlTypes.SqlString) ,allowdbnull:=False, _
  NumericPrecision:=255, NumericScale:=255, CoreDbType:="varchar")>  _
Public Overridable Property Name() As String
    Get
        Return _Name
    End Get
    Set(ByVal value As String)
        _Name = value
    End Set
End Property


''' <summary>
''' Money is recorded as 8 bytes with precision 19. Amount is the only one of the three money
''' columns declared not-null; PremiumAmount and ClaimReceived allow null.
''' </summary>
<AdDbColumnInfo("Amount", DbType:=DbType.Decimal, ColumnSize:=8, _
  DataType:=GetType(Decimal), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney),allowdbnull:=False, _
  NumericPrecision:=19, NumericScale:=255, CoreDbType:="money")> _
Public Overridable Property Amount() As Nullable(Of Decimal)
    Get
        Return _Amount
    End Get
    Set(ByVal value As Nullable(Of Decimal))
        _Amount = value
    End Set
End Property


''' <summary>
''' Nullable in the database as well, so an unset premium is a state the column itself accepts.
''' </summary>
<AdDbColumnInfo("PremiumAmount", DbType:=DbType.Decimal, ColumnSize:=8, _
  DataType:=GetType(Decimal), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney),allowdbnull:=True, _
  NumericPrecision:=19, NumericScale:=255, CoreDbType:="money")> _
Public Overridable Property PremiumAmount() As Nullable(Of Decimal)
    Get
        Return _PremiumAmount
    End Get
    Set(ByVal value As Nullable(Of Decimal))
        _PremiumAmount = value
    End Set
End Property


''' <summary>
''' Precision 23 and scale 3 fit the datetime text form yyyy-mm-dd hh:mm:ss.fff: 23 characters, 3 of
''' them fractional seconds.
''' </summary>
<AdDbColumnInfo("ValidUpto", DbType:=DbType.DateTime, ColumnSize:=8, _
  DataType:=GetType(Datetime), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),allowdbnull:=True, _
  NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
Public Overridable Property ValidUpto() As Nullable(Of Datetime)
    Get
        Return _ValidUpto
    End Get
    Set(ByVal value As Nullable(Of Datetime))
        _ValidUpto = value
    End Set
End Property


''' <summary>
''' Same 200-character varchar as Name, but null is allowed here, so Nothing is a valid stored
''' value.
''' </summary>
<adDbColumnInfo("RiskCoveredNature",dbtype:=System.Data.DbType.String, columnsize:=200, _
  datatype:=GetType(String), _
  providerspecificdatatype:=GetType(SqlTypes.SqlString) ,allowdbnull:=True, _
  NumericPrecision:=255, NumericScale:=255, CoreDbType:="varchar")>  _
Public Overridable Property RiskCoveredNature() As String
    Get
        Return _RiskCoveredNature
    End Get
    Set(ByVal value As String)
        _RiskCoveredNature = value
    End Set
End Property


''' <summary>
''' ClaimReceived and ClaimReceivedDate are independent fields. Setting the amount leaves the date
''' unset unless it is assigned separately.
''' </summary>
<AdDbColumnInfo("ClaimReceived", DbType:=DbType.Decimal, ColumnSize:=8, _
  DataType:=GetType(Decimal), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney),allowdbnull:=True, _
  NumericPrecision:=19, NumericScale:=255, CoreDbType:="money")> _
Public Overridable Property ClaimReceived() As Nullable(Of Decimal)
    Get
        Return _ClaimReceived
    End Get
    Set(ByVal value As Nullable(Of Decimal))
        _ClaimReceived = value
    End Set
End Property


''' <summary>
''' Carries the same datetime metadata as ValidUpto and the audit dates.
''' </summary>
<AdDbColumnInfo("ClaimReceivedDate", DbType:=DbType.DateTime, ColumnSize:=8, _
  DataType:=GetType(Datetime), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),allowdbnull:=True, _
  NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
Public Overridable Property ClaimReceivedDate() As Nullable(Of Datetime)
    Get
        Return _ClaimReceivedDate
    End Get
    Set(ByVal value As Nullable(Of Datetime))
        _ClaimReceivedDate = value
    End Set
End Property


''' <summary>
''' A nullable bit, so the property has three states: True, False and Nothing.
''' </summary>
<AdDbColumnInfo("IsDeleted", DbType:=DbType.Boolean, ColumnSize:=1, _
  DataType:=GetType(Boolean), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean),allowdbnull:=True, _
  NumericPrecision:=255, NumericScale:=255, CoreDbType:="bit")> _
Public Overridable Property IsDeleted() As Nullable(Of Boolean)
    Get
        Return _IsDeleted
    End Get
    Set(ByVal value As Nullable(Of Boolean))
        _IsDeleted = value
    End Set
End Property


''' <summary>
''' Nothing in this class stamps CreatedBy, CreatedOn, LastModifiedBy or LastModifiedOn. Each holds
''' only what a caller assigns.
''' </summary>
<AdDbColumnInfo("CreatedBy", DbType:=DbType.Int32, ColumnSize:=4, _
  DataType:=GetType(Integer), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),allowdbnull:=True, _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Nullable(Of Integer)
    Get
        Return _CreatedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _CreatedBy = value
    End Set
End Property


''' <summary>
''' Uses the same datetime metadata as ValidUpto; null is allowed.
''' </summary>
<AdDbColumnInfo("CreatedOn", DbType:=DbType.DateTime, ColumnSize:=8, _
  DataType:=GetType(Datetime), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),allowdbnull:=True, _
  NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Nullable(Of Datetime)
    Get
        Return _CreatedOn
    End Get
    Set(ByVal value As Nullable(Of Datetime))
        _CreatedOn = value
    End Set
End Property


''' <summary>
''' Typed like CreatedBy, with null allowed and no foreign-key flags.
''' </summary>
<AdDbColumnInfo("LastModifiedBy", DbType:=DbType.Int32, ColumnSize:=4, _
  DataType:=GetType(Integer), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),allowdbnull:=True, _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
    Get
        Return _LastModifiedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _LastModifiedBy = value
    End Set
End Property


''' <summary>
''' Assigning a new value here does not touch LastModifiedBy; the two are set independently.
''' </summary>
<AdDbColumnInfo("LastModifiedOn", DbType:=DbType.DateTime, ColumnSize:=8, _
  DataType:=GetType(Datetime), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),allowdbnull:=True, _
  NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As Nullable(Of Datetime)
    Get
        Return _LastModifiedOn
    End Get
    Set(ByVal value As Nullable(Of Datetime))
        _LastModifiedOn = value
    End Set
End Property
	
	End Class
	
End Namespace
