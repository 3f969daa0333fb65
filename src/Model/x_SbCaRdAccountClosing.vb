' Holds one database record of account-closing data in memory, with one nullable backing field per
' column and an Overridable property over each field. Values come in through the long constructor,
' which copies every argument straight into its field, or through the property setters one at a
' time. Nothing here validates, computes, loads or saves a value. Each property carries an
' AdDbColumnInfo attribute that records its column name, DbType, size, nullability, key and
' identity flags, precision and scale, and the SqlTypes and SQL type it maps to. Code that turns
' this object into commands or fills it from rows relies on those attributes matching the table.
' Instances share no state, and no order of calls is required.
Imports System.Data.Common

Namespace Model

''' <summary>
''' Inherits AdEntity, so an instance can go wherever an AdEntity is expected. Every property is
''' Overridable, so a derived type can intercept any read or write.
''' </summary>
Public Class x_SbCaRdAccountClosing
	Inherits AdEntity
	''' <summary>
	''' Leaves every Nullable field without a value and both String fields as Nothing. Callers then
	''' fill in only the properties they need, and any property left unset keeps HasValue False.
	''' </summary>
	Sub New()

	End Sub

	''' <summary>
	''' Takes one argument per column, in the same order the fields are declared. Most slots are
	''' Nullable(Of Int32), so swapping two of them still compiles and just stores the wrong
	''' numbers; for example, accountid passed in the accountheadid slot would land in
	''' AccountHeadId. Named arguments avoid that.
	''' </summary>
	Sub New( _
		ByVal sbcardaccountclosingid As Nullable(Of Int32), _
		ByVal scrollid As Nullable(Of Int32), _
		ByVal accountheadid As Nullable(Of Int32), _
		ByVal accountid As Nullable(Of Int32), _
		ByVal interestrate As Nullable(Of Decimal), _
		ByVal interestamount As Nullable(Of Decimal), _
		ByVal lastintchargeon As Nullable(Of DateTime), _
		ByVal closingcharges As Nullable(Of Decimal), _
		ByVal modeoftrancode As Nullable(Of Int32), _
		ByVal transactionamount As Nullable(Of Decimal), _
		ByVal trfaccountheadid As Nullable(Of Int32), _
		ByVal trfaccountid As Nullable(Of Int32), _
		ByVal tokenno As Nullable(Of Int32), _
		ByVal transactiontype As Nullable(Of Int32), _
		ByVal transactiondescriptionid As Nullable(Of Int32), _
		ByVal orgelementid As Nullable(Of Int32), _
		ByVal ishostaccount As Nullable(Of Int32), _
		ByVal remarks As String, _
		ByVal enteredby As Nullable(Of Int32), _
		ByVal createdby As Nullable(Of Int32), _
		ByVal createdon As Nullable(Of DateTime), _
		ByVal modifiedby As Nullable(Of Int32), _
		ByVal modifiedon As Nullable(Of DateTime), _
		ByVal isinterest As Nullable(Of Boolean), _
		ByVal params As String, _
		ByVal isinclusive As Nullable(Of Boolean))
		' Assigns the backing fields directly rather than through the properties, so any setter a
		' derived class overrides is not run during construction. The primary key is stored as
		' given, even though its attribute marks the column identity and read-only.
		Me._SbCaRdAccountClosingId = sbcardaccountclosingid
		Me._ScrollId = scrollid
		Me._AccountHeadId = accountheadid
		Me._AccountId = accountid
		Me._InterestRate = interestrate
		Me._InterestAmount = interestamount
		' The date is stored exactly as passed; nothing here checks that it fits the narrower
		' range of the SQL datetime column recorded on LastIntChargeOn.
		Me._LastIntChargeOn = lastintchargeon
		Me._ClosingCharges = closingcharges
		Me._ModeOfTranCode = modeoftrancode
		Me._TransactionAmount = transactionamount
		Me._TrfAccountHeadId = trfaccountheadid
		Me._TrfAccountId = trfaccountid
		Me._TokenNo = tokenno
		Me._TransactionType = transactiontype
		Me._TransactionDescriptionId = transactiondescriptionid
		Me._OrgElementId = orgelementid
		Me._IsHostAccount = ishostaccount
		' The remark is copied without a length check; the 100-character size in the Remarks
		' attribute is the only bound stated in this class.
		Me._Remarks = remarks
		Me._EnteredBy = enteredby
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._ModifiedBy = modifiedby
		Me._ModifiedOn = modifiedon
		Me._IsInterest = isinterest
		' Params is copied unchecked as well; its attribute records a 20-character varchar column.
		Me._Params = params
		' The lowercase argument isinclusive fills _IsInClusive, whose property and column keep
		' the mixed-case spelling IsInClusive.
		Me._IsInClusive = isinclusive
	End Sub


#Region "Properties"

	''' <summary>
	''' Key of the record. Being Nullable lets a freshly built instance carry no id until one is
	''' assigned.
	''' </summary>
	Dim _SbCaRdAccountClosingId As Nullable(Of Int32)
	''' <summary>
	''' Marks the only primary key here: not null, identity, auto-increment and read-only. That
	''' tells column-driven code the database supplies this value rather than the caller.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=false, IsKey:=false, IsPrimaryKey:=true ,IsIdentity:=true ,IsAutoIncrement:=true , IsReadOnly:=true ,  ColumnDescription:="" ,ColumnName:="SbCaRdAccountClosingId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property SbCaRdAccountClosingId() As Nullable(Of Int32)
		Get
			Return Me._SbCaRdAccountClosingId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._SbCaRdAccountClosingId = Value
		End Set
	End Property

	''' <summary>
	''' The attribute marks ScrollId as not allowing DBNull, yet the property type still permits no
	''' value. So the requirement lives only in the metadata, and an unset ScrollId is caught, if at
	''' all, outside this class.
	''' </summary>
	Dim _ScrollId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=false, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="ScrollId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property ScrollId() As Nullable(Of Int32)
		Get
			Return Me._ScrollId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._ScrollId = Value
		End Set
	End Property

	''' <summary>
	''' Pairs with AccountId below. The two are independent fields, and nothing here checks that the
	''' account belongs to the head.
	''' </summary>
	Dim _AccountHeadId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="AccountHeadId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property AccountHeadId() As Nullable(Of Int32)
		Get
			Return Me._AccountHeadId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._AccountHeadId = Value
		End Set
	End Property

	''' <summary>
	''' Nullable in both type and metadata, so a record may carry a head without an account or the
	''' reverse.
	''' </summary>
	Dim _AccountId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="AccountId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property AccountId() As Nullable(Of Int32)
		Get
			Return Me._AccountId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._AccountId = Value
		End Set
	End Property

	''' <summary>
	''' Stored as a .NET Decimal but mapped to decimal with precision 5 and scale 2, meaning at most
	''' three digits before the point and two after. For example, 12.50 fits, while 1234.5 has four
	''' integer digits and does not.
	''' </summary>
	Dim _InterestRate As Nullable(Of Decimal)
	<AdDbColumnInfo(DbType:=DbType.Decimal,ColumnSize:=17,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="InterestRate" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Decimal) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=5 ,NumericScale:=2 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal")> _
	Public Overridable Property InterestRate() As Nullable(Of Decimal)
		Get
			Return Me._InterestRate
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._InterestRate = Value
		End Set
	End Property

	Dim _InterestAmount As Nullable(Of Decimal)
	''' <summary>
	''' Maps to the SQL money type through SqlMoney, which keeps four decimal places. A Decimal such
	''' as 10.12345 therefore cannot be held exactly in the column, even though the property accepts
	''' it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal,ColumnSize:=8,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="InterestAmount" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Decimal) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=19 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money")> _
	Public Overridable Property InterestAmount() As Nullable(Of Decimal)
		Get
			Return Me._InterestAmount
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._InterestAmount = Value
		End Set
	End Property

	''' <summary>
	''' Maps to SQL datetime, with precision 23 and scale 3. That type covers a smaller range than
	''' .NET DateTime, so a value such as DateTime.MinValue fits the property but not the column.
	''' </summary>
	Dim _LastIntChargeOn As Nullable(Of DateTime)
	<AdDbColumnInfo(DbType:=DbType.DateTime,ColumnSize:=8,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="LastIntChargeOn" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(DateTime) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=23 ,NumericScale:=3 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
	Public Overridable Property LastIntChargeOn() As Nullable(Of DateTime)
		Get
			Return Me._LastIntChargeOn
		End Get
		Set(ByVal Value As Nullable(Of DateTime))
			Me._LastIntChargeOn = Value
		End Set
	End Property

	''' <summary>
	''' Another money column, kept separately from InterestAmount and TransactionAmount. Setting one
	''' of these three never changes the others.
	''' </summary>
	Dim _ClosingCharges As Nullable(Of Decimal)
	<AdDbColumnInfo(DbType:=DbType.Decimal,ColumnSize:=8,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="ClosingCharges" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Decimal) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=19 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money")> _
	Public Overridable Property ClosingCharges() As Nullable(Of Decimal)
		Get
			Return Me._ClosingCharges
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._ClosingCharges = Value
		End Set
	End Property

	''' <summary>
	''' A plain int code. The meaning of its values is not defined in this class, and nothing
	''' restricts the range.
	''' </summary>
	Dim _ModeOfTranCode As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="ModeOfTranCode" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property ModeOfTranCode() As Nullable(Of Int32)
		Get
			Return Me._ModeOfTranCode
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._ModeOfTranCode = Value
		End Set
	End Property

	''' <summary>
	''' Money column filled only by the caller. For example, setting InterestAmount to 50 and
	''' ClosingCharges to 10 leaves TransactionAmount at whatever it held before, Nothing on a new
	''' instance.
	''' </summary>
	Dim _TransactionAmount As Nullable(Of Decimal)
	<AdDbColumnInfo(DbType:=DbType.Decimal,ColumnSize:=8,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="TransactionAmount" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Decimal) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=19 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money")> _
	Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
		Get
			Return Me._TransactionAmount
		End Get
		Set(ByVal Value As Nullable(Of Decimal))
			Me._TransactionAmount = Value
		End Set
	End Property

	''' <summary>
	''' Pairs with TrfAccountId, in the same way AccountHeadId pairs with AccountId. The attribute
	''' records IsForeignKey False, so the metadata names no table for it.
	''' </summary>
	Dim _TrfAccountHeadId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="TrfAccountHeadId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property TrfAccountHeadId() As Nullable(Of Int32)
		Get
			Return Me._TrfAccountHeadId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TrfAccountHeadId = Value
		End Set
	End Property

	''' <summary>
	''' Like AccountId, this may have no value independently of its head field; no rule here ties
	''' the two together.
	''' </summary>
	Dim _TrfAccountId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="TrfAccountId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property TrfAccountId() As Nullable(Of Int32)
		Get
			Return Me._TrfAccountId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TrfAccountId = Value
		End Set
	End Property

	''' <summary>
	''' Nullable int with no range or uniqueness recorded; IsUnique is False in its attribute.
	''' </summary>
	Dim _TokenNo As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="TokenNo" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property TokenNo() As Nullable(Of Int32)
		Get
			Return Me._TokenNo
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TokenNo = Value
		End Set
	End Property

	''' <summary>
	''' Int code whose values are not interpreted anywhere in this class. Comparisons must go
	''' through HasValue or Value, because it may be empty.
	''' </summary>
	Dim _TransactionType As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="TransactionType" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property TransactionType() As Nullable(Of Int32)
		Get
			Return Me._TransactionType
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TransactionType = Value
		End Set
	End Property

	''' <summary>
	''' Nullable int with no foreign key recorded in its metadata, just like the other id columns
	''' apart from the primary key.
	''' </summary>
	Dim _TransactionDescriptionId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="TransactionDescriptionId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property TransactionDescriptionId() As Nullable(Of Int32)
		Get
			Return Me._TransactionDescriptionId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._TransactionDescriptionId = Value
		End Set
	End Property

	''' <summary>
	''' Another nullable int id, held as given and never checked here.
	''' </summary>
	Dim _OrgElementId As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="OrgElementId" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property OrgElementId() As Nullable(Of Int32)
		Get
			Return Me._OrgElementId
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._OrgElementId = Value
		End Set
	End Property

	''' <summary>
	''' Despite the Is prefix, this maps to an int column, not bit. It can therefore hold any Int32,
	''' and callers must compare it as a number rather than test it as a Boolean.
	''' </summary>
	Dim _IsHostAccount As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="IsHostAccount" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property IsHostAccount() As Nullable(Of Int32)
		Get
			Return Me._IsHostAccount
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._IsHostAccount = Value
		End Set
	End Property

	''' <summary>
	''' Free text mapped to a varchar column of size 100. The property itself accepts any length,
	''' and Nothing as well.
	''' </summary>
	Dim _Remarks As String
	<AdDbColumnInfo(DbType:=DbType.String,ColumnSize:=100,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="Remarks" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(String) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=255 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")> _
	Public Overridable Property Remarks() As String
		Get
			Return Me._Remarks
		End Get
		Set(ByVal Value As String)
			Me._Remarks = Value
		End Set
	End Property

	''' <summary>
	''' Stored separately from CreatedBy, and the class never copies one into the other.
	''' </summary>
	Dim _EnteredBy As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="EnteredBy" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property EnteredBy() As Nullable(Of Int32)
		Get
			Return Me._EnteredBy
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._EnteredBy = Value
		End Set
	End Property

	''' <summary>
	''' Like the other audit fields below, nothing in this class fills it automatically; it keeps
	''' whatever the constructor or a setter gave it.
	''' </summary>
	Dim _CreatedBy As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="CreatedBy" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Int32)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' Same SQL datetime mapping and range limit as LastIntChargeOn. The class stamps no current
	''' time.
	''' </summary>
	Dim _CreatedOn As Nullable(Of DateTime)
	<AdDbColumnInfo(DbType:=DbType.DateTime,ColumnSize:=8,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="CreatedOn" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(DateTime) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=23 ,NumericScale:=3 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal Value As Nullable(Of DateTime))
			Me._CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' Changing any other property does not update ModifiedBy or ModifiedOn; callers must set both
	''' themselves.
	''' </summary>
	Dim _ModifiedBy As Nullable(Of Int32)
	<AdDbColumnInfo(DbType:=DbType.Int32,ColumnSize:=4,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="ModifiedBy" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Int32) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=10 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property ModifiedBy() As Nullable(Of Int32)
		Get
			Return Me._ModifiedBy
		End Get
		Set(ByVal Value As Nullable(Of Int32))
			Me._ModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' Same datetime mapping as CreatedOn. It may stay empty even after other fields change.
	''' </summary>
	Dim _ModifiedOn As Nullable(Of DateTime)
	<AdDbColumnInfo(DbType:=DbType.DateTime,ColumnSize:=8,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="ModifiedOn" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(DateTime) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=23 ,NumericScale:=3 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
	Public Overridable Property ModifiedOn() As Nullable(Of DateTime)
		Get
			Return Me._ModifiedOn
		End Get
		Set(ByVal Value As Nullable(Of DateTime))
			Me._ModifiedOn = Value
		End Set
	End Property

	''' <summary>
	''' Nullable Boolean mapped to a bit column, so it has three states: True, False and no value.
	''' Code reading it must handle the empty case, for example with GetValueOrDefault.
	''' </summary>
	Dim _IsInterest As Nullable(Of Boolean)
	<AdDbColumnInfo(DbType:=DbType.Boolean,ColumnSize:=1,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="IsInterest" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Boolean) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=255 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")> _
	Public Overridable Property IsInterest() As Nullable(Of Boolean)
		Get
			Return Me._IsInterest
		End Get
		Set(ByVal Value As Nullable(Of Boolean))
			Me._IsInterest = Value
		End Set
	End Property

	''' <summary>
	''' Short varchar column of size 20. Longer text is not rejected by this property.
	''' </summary>
	Dim _Params As String
	<AdDbColumnInfo(DbType:=DbType.String,ColumnSize:=20,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="Params" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(String) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=255 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")> _
	Public Overridable Property Params() As String
		Get
			Return Me._Params
		End Get
		Set(ByVal Value As String)
			Me._Params = Value
		End Set
	End Property

	''' <summary>
	''' Like IsInterest, this is a three-state nullable Boolean mapped to bit. It is filled by the
	''' constructor argument isinclusive.
	''' </summary>
	Dim _IsInClusive As Nullable(Of Boolean)
	<AdDbColumnInfo(DbType:=DbType.Boolean,ColumnSize:=1,AllowDbNull:=true, IsKey:=false, IsPrimaryKey:=false ,IsIdentity:=false ,IsAutoIncrement:=false , IsReadOnly:=false ,  ColumnDescription:="" ,ColumnName:="IsInClusive" ,ColumnOrdinal:=0 ,DataTypeName:=Nothing ,DataType:=GetType(Boolean) ,IsUnique:=false ,DefaultValue:=Nothing,HasDefaultValue:=false,IsForeignKey:=false ,FkColumnName:=Nothing ,FkTableName:=Nothing ,NumericPrecision:=255 ,NumericScale:=255 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")> _
	Public Overridable Property IsInClusive() As Nullable(Of Boolean)
		Get
			Return Me._IsInClusive
		End Get
		Set(ByVal Value As Nullable(Of Boolean))
			Me._IsInClusive = Value
		End Set
	End Property

#End Region

End Class

End Namespace
