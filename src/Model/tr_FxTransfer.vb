' Represents one transfer record as an in-memory object, with one private field per database
' column and one overridable property per field that reads or writes it unchanged. Each property
' carries an AdDbColumnInfoAttribute that records the column's name, database type, size,
' nullability and key flags, so the column mapping lives in metadata rather than in code. An
' instance is built either empty through the parameterless constructor and filled property by
' property, or in a single call through the full constructor, whose parameters follow the field
' order. Instances share no state, and no call order is required.
Imports System
Imports Pelravia.DataAccess

Namespace Model

''' <summary>
''' Derives from AdEntity and adds only data members. Every property is Overridable, so a subclass
''' can replace any accessor without touching the backing fields declared here.
''' </summary>
Public Class tr_FxTransfer
  Inherits AdEntity

#Region " Declarations "

  ''' <summary>
  ''' Backing field for the key column. The attribute on FxTransferId makes it the only column here
  ''' declared with AllowDbNull False, yet the field itself is Nothing until something assigns it.
  ''' </summary>
  Private _FxTransferId As System.Nullable(Of Int32)
  ''' <summary>
  ''' The attribute on ScrollId is the only one in this class that marks a foreign key, pointing at
  ''' column ScrollId of table x_Scroll.
  ''' </summary>
  Private _ScrollId As System.Nullable(Of Int32)
  ''' <summary>
  ''' TransMode and TransType are plain integer codes. No enum or range check exists in this class,
  ''' so any Int32, or Nothing, is accepted.
  ''' </summary>
  Private _TransMode As System.Nullable(Of Int32)
  Private _TransType As System.Nullable(Of Int32)
  ''' <summary>
  ''' AccountHeadId and AccountId look like references, but their attributes set IsForeignKey False,
  ''' so no relation is recorded for them in this metadata.
  ''' </summary>
  Private _AccountHeadId As System.Nullable(Of Int32)
  Private _AccountId As System.Nullable(Of Int32)
  ''' <summary>
  ''' The string fields keep Nothing and an empty string as different values. The column sizes in
  ''' the attributes, from 100 up to 500 characters, are not enforced by the setters.
  ''' </summary>
  Private _Name As String
  Private _Address As String
  Private _Authority As String
  Private _Purpose As String
  Private _Reason As String
  Private _Remark As String
  ''' <summary>
  ''' The lower-case name is matched exactly by the property currencyId and by the column name in
  ''' its attribute.
  ''' </summary>
  Private _currencyId As System.Nullable(Of Int32)
  ''' <summary>
  ''' Rate, CurrencyAmount and Amount are Nullable Decimal fields mapped to money columns. This
  ''' class does not compute any one of them from the others.
  ''' </summary>
  Private _Rate As System.Nullable(Of Decimal)
  ''' <summary>
  ''' A Nullable Boolean has three states: True, False and Nothing. Code reading it must handle
  ''' Nothing, for example with GetValueOrDefault, which turns Nothing into False.
  ''' </summary>
  Private _IsNegotiated As System.Nullable(Of Boolean)
  Private _CurrencyAmount As System.Nullable(Of Decimal)
  Private _Amount As System.Nullable(Of Decimal)
  ''' <summary>
  ''' EnteredBy and PassedBy are separate integer fields. Nothing here links them to each other or
  ''' to the audit fields below.
  ''' </summary>
  Private _EnteredBy As System.Nullable(Of Int32)
  Private _PassedBy As System.Nullable(Of Int32)
  ''' <summary>
  ''' The four audit fields are never filled automatically by this class. They hold whatever the
  ''' caller or constructor supplies, and stay Nothing otherwise.
  ''' </summary>
  Private _CreatedBy As System.Nullable(Of Int32)
  Private _CreatedOn As System.Nullable(Of DateTime)
  Private _LastModifiedBy As System.Nullable(Of Int32)
  Private _LastModifiedOn As System.Nullable(Of DateTime)
  ''' <summary>
  ''' The last field, and also the last constructor parameter. A new column added after it must be
  ''' added in both places to keep the parameter order aligned with the fields.
  ''' </summary>
  Private _CurrencyAccountId As System.Nullable(Of Int32)
#End Region

#Region " Constructors "

   
  ''' <summary>
  ''' Leaves every field at its default. Each Nullable field has HasValue False and each string is
  ''' Nothing, so a reader that calls .Value on one before it is set throws
  ''' InvalidOperationException.
  ''' </summary>
  Public Sub New()
  End Sub
		
	''' <summary>
	''' Takes the 24 values positionally, in the same order as the fields. Because long runs share
	''' the type Nullable(Of Int32), swapping two of them, such as enteredby and passedby, still
	''' compiles and silently stores each in the other's field. Named arguments avoid that.
	''' </summary>
	Public Sub New( _
			  ByVal fxtransferid As System.Nullable(Of Int32), _ 
			  ByVal scrollid As System.Nullable(Of Int32), _ 
			  ByVal transmode As System.Nullable(Of Int32), _ 
			  ByVal transtype As System.Nullable(Of Int32), _ 
			  ByVal accountheadid As System.Nullable(Of Int32), _ 
			  ByVal accountid As System.Nullable(Of Int32), _ 
			  ByVal name As String, _ 
			  ByVal address As String, _ 
			  ByVal authority As String, _ 
			  ByVal purpose As String, _ 
			  ByVal reason As String, _ 
			  ByVal remark As String, _ 
			  ByVal currencyid As System.Nullable(Of Int32), _ 
			  ByVal rate As System.Nullable(Of Decimal), _ 
			  ByVal isnegotiated As System.Nullable(Of Boolean), _ 
			  ByVal currencyamount As System.Nullable(Of Decimal), _ 
			  ByVal amount As System.Nullable(Of Decimal), _ 
			  ByVal enteredby As System.Nullable(Of Int32), _ 
			  ByVal passedby As System.Nullable(Of Int32), _ 
			  ByVal createdby As System.Nullable(Of Int32), _ 
			  ByVal createdon As System.Nullable(Of DateTime), _ 
			  ByVal lastmodifiedby As System.Nullable(Of Int32), _ 
			  ByVal lastmodifiedon As System.Nullable(Of DateTime), _ 
			  ByVal currencyaccountid As System.Nullable(Of Int32) _ 
			)
		' Each assignment copies its argument straight into the field with no validation or
		' trimming. Nothing passed in stays Nothing, and a string argument is stored as that same
		' reference.
		Me._FxTransferId = fxtransferid
		Me._ScrollId = scrollid
		Me._TransMode = transmode
		Me._TransType = transtype
		Me._AccountHeadId = accountheadid
		Me._AccountId = accountid
		Me._Name = name
		Me._Address = address
		Me._Authority = authority
		Me._Purpose = purpose
		Me._Reason = reason
		Me._Remark = remark
		Me._currencyId = currencyid
		Me._Rate = rate
		Me._IsNegotiated = isnegotiated
		Me._CurrencyAmount = currencyamount
		' Amount and CurrencyAmount are stored side by side exactly as given. A caller passing 100
		' and 8300 gets those two numbers back unchanged, with no check that they agree with Rate.
		Me._Amount = amount
		Me._EnteredBy = enteredby
		Me._PassedBy = passedby
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		' The last assignment completes the one-to-one copy. Any parameter added to the signature
		' without a matching line here leaves its field at Nothing.
		Me._CurrencyAccountId = currencyaccountid
  End Sub

#End Region


  ''' <summary>
  ''' The attribute records an int identity column that is the primary key, auto-increments, is
  ''' read-only and does not allow nulls. ColumnSize 4 is the byte width of an int, and
  ''' NumericPrecision 10 is its count of decimal digits.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="FxTransferId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property FxTransferId() As System.Nullable(Of Int32)
    Get
      ' Returns the stored Nullable as is. A record not yet saved, or built with the empty
      ' constructor, reports HasValue False here.
      Return _FxTransferId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      ' The setter applies no check, so it accepts Nothing or any integer even though the
      ' attribute marks the column read-only and an identity.
      _FxTransferId = value
    End Set
  End Property

  ''' <summary>
  ''' AllowDbNull True together with IsForeignKey True means the metadata permits a row with no
  ''' x_Scroll reference, which this property represents as Nothing.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ScrollId", FkTableName:="x_Scroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property ScrollId() As System.Nullable(Of Int32)
    Get
      Return _ScrollId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      ' Stores the value without looking up x_Scroll, so an id with no matching scroll row is held
      ' here unchanged.
      _ScrollId = value
    End Set
  End Property

  ''' <summary>
  ''' A nullable int column with no key or foreign-key flags. The attribute declares no default
  ''' value, so an unset TransMode is simply Nothing.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransMode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property TransMode() As System.Nullable(Of Int32)
    Get
      Return _TransMode
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _TransMode = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property TransType() As System.Nullable(Of Int32)
    Get
      Return _TransType
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _TransType = value
    End Set
  End Property

  ''' <summary>
  ''' Same int metadata as AccountId below. Neither carries key or foreign-key flags, so the two ids
  ''' are independent as far as this class records.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
    Get
      Return _AccountHeadId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _AccountHeadId = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property AccountId() As System.Nullable(Of Int32)
    Get
      Return _AccountId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _AccountId = value
    End Set
  End Property

  ''' <summary>
  ''' A varchar column of size 100. varchar stores single-byte characters, and a 120-character Name
  ''' is kept whole in this property, since no truncation happens here.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Name() As String
    Get
      Return _Name
    End Get
    Set(ByVal value As String)
      _Name = value
    End Set
  End Property

  ''' <summary>
  ''' Address has the largest size of the short text columns, 250, while Authority, Purpose and
  ''' Reason below each declare 200.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Address", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Address() As String
    Get
      Return _Address
    End Get
    Set(ByVal value As String)
      _Address = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Authority", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Authority() As String
    Get
      Return _Authority
    End Get
    Set(ByVal value As String)
      _Authority = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Purpose", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Purpose() As String
    Get
      Return _Purpose
    End Get
    Set(ByVal value As String)
      _Purpose = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Reason", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Reason() As String
    Get
      Return _Reason
    End Get
    Set(ByVal value As String)
      _Reason = value
    End Set
  End Property

  ''' <summary>
  ''' Remark is the widest column in the class, at 500 characters. Like every string property here,
  ''' it stores its value as given.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remark", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Remark() As String
    Get
      Return _Remark
    End Get
    Set(ByVal value As String)
      _Remark = value
    End Set
  End Property

  ''' <summary>
  ''' An int column named currencyId, separate from CurrencyAccountId at the end of the class. The
  ''' two are distinct fields, and setting one does not change the other.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="currencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property currencyId() As System.Nullable(Of Int32)
    Get
      Return _currencyId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _currencyId = value
    End Set
  End Property

  ''' <summary>
  ''' The attribute maps Rate to a money column, ProviderSpecificDataType SqlMoney, with ColumnSize
  ''' 8 and NumericPrecision 19. SQL money keeps four decimal places, so a Decimal such as 83.123456
  ''' held here carries more places than that column type stores.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Rate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
  Public Overridable Property Rate() As System.Nullable(Of Decimal)
    Get
      Return _Rate
    End Get
    Set(ByVal value As System.Nullable(Of Decimal))
      _Rate = value
    End Set
  End Property

  ''' <summary>
  ''' Maps to a bit column. Nothing in this property corresponds to a null bit, distinct from both
  ''' True and False.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsNegotiated", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
  Public Overridable Property IsNegotiated() As System.Nullable(Of Boolean)
    Get
      Return _IsNegotiated
    End Get
    Set(ByVal value As System.Nullable(Of Boolean))
      _IsNegotiated = value
    End Set
  End Property

  ''' <summary>
  ''' Also a money column, with the same size and precision as Rate and Amount.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="CurrencyAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
  Public Overridable Property CurrencyAmount() As System.Nullable(Of Decimal)
    Get
      Return _CurrencyAmount
    End Get
    Set(ByVal value As System.Nullable(Of Decimal))
      _CurrencyAmount = value
    End Set
  End Property

  ''' <summary>
  ''' Amount shares the money metadata of CurrencyAmount. The getter and setter keep it independent
  ''' of the other two amounts.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
  Public Overridable Property Amount() As System.Nullable(Of Decimal)
    Get
      Return _Amount
    End Get
    Set(ByVal value As System.Nullable(Of Decimal))
      _Amount = value
    End Set
  End Property

  ''' <summary>
  ''' The attribute describes EnteredBy and PassedBy identically, as nullable int columns with no
  ''' key flags.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property EnteredBy() As System.Nullable(Of Int32)
    Get
      Return _EnteredBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _EnteredBy = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property PassedBy() As System.Nullable(Of Int32)
    Get
      Return _PassedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _PassedBy = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
    Get
      Return _CreatedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _CreatedBy = value
    End Set
  End Property

  ''' <summary>
  ''' Maps to a datetime column with NumericPrecision 23 and NumericScale 3. SQL datetime covers a
  ''' narrower range than DateTime, so a value such as DateTime.MinValue can be held here but not
  ''' stored in that column type.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
    Get
      Return _CreatedOn
    End Get
    Set(ByVal value As System.Nullable(Of DateTime))
      ' Stores the timestamp as given. Kind and time zone are neither converted nor checked by
      ' this setter.
      _CreatedOn = value
    End Set
  End Property

  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
    Get
      Return _LastModifiedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _LastModifiedBy = value
    End Set
  End Property

  ''' <summary>
  ''' LastModifiedOn carries the same datetime metadata as CreatedOn. Nothing here keeps it later
  ''' than CreatedOn or updates it when another property changes.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
    Get
      Return _LastModifiedOn
    End Get
    Set(ByVal value As System.Nullable(Of DateTime))
      _LastModifiedOn = value
    End Set
  End Property

  ''' <summary>
  ''' The last mapped column: a nullable int with no foreign-key flag, kept separate from
  ''' currencyId.
  ''' </summary>
  <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property CurrencyAccountId() As System.Nullable(Of Int32)
    Get
      Return _CurrencyAccountId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      ' Like every setter in this class, it assigns the backing field directly, so no change
      ' notification or dirty tracking happens here.
      _CurrencyAccountId = value
    End Set
  End Property


End Class

End Namespace
