' Holds one customer record as a set of nullable values, with no logic beyond storing and
' returning them. Each of the eighteen private fields backs exactly one public property, and each
' property carries an AdDbColumnInfo attribute recording its column name, database type, size and
' key flags. A caller either creates an empty instance and fills it through the setters, or passes
' all eighteen values to the full constructor at once. Both routes write the same fields, so no
' call order is required. Every property is Overridable, so a subclass may replace any getter or
' setter.
Imports Pelravia.Bank.Model
Namespace Model
''' <summary>
''' This object represents the properties and methods of a tr_Customer.
''' </summary>
Public Class tr_Customer
	Inherits AdEntity
	''' <summary>
	''' Value-type fields are wrapped in System.Nullable so that Nothing can mean "no value" instead
	''' of 0 or DateTime.MinValue. Strings need no wrapper because a String can already be Nothing.
	''' Every field starts as Nothing, so HasValue is False until a constructor or setter assigns
	''' it.
	''' </summary>
	Private _CustomerId As System.Nullable(Of Int32)
	Private _GlobalClientId As System.Nullable(Of Int32)
	''' <summary>
	''' The string fields keep whatever the setter or constructor receives. Nothing here trims or
	''' checks length, so the ColumnSize values in the attributes below are not enforced by this
	''' class.
	''' </summary>
	Private _BankName As String
	Private _BusinessRegNo As String
	Private _KYCApplicationNo As String
	Private _NostroAccountNo As String
	Private _LocalAccountNo As String
	Private _InternalGLCode As String
	''' <summary>
	''' These three fields sit next to each other and share the type Int32?, which matters for the
	''' full constructor. Their arguments can be passed in the wrong order without any compile
	''' error.
	''' </summary>
	Private _NostroAccountCurrencyId As System.Nullable(Of Int32)
	Private _ClientNatureId As System.Nullable(Of Int32)
	Private _ClientCategoryId As System.Nullable(Of Int32)
	Private _StandardIndustryCode As String
	''' <summary>
	''' The creation, modification and passing data each come as a pair: an Int32? and a DateTime?.
	''' This class fills neither half automatically, so a caller that sets one half must set the
	''' other itself if both are wanted.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Int32)
	Private _CreatedOn As System.Nullable(Of DateTime)
	Private _LastModifiedBy As System.Nullable(Of Int32)
	Private _LastModifiedOn As System.Nullable(Of DateTime)
	Private _PassedBy As System.Nullable(Of Int32)
	Private _PassedOn As System.Nullable(Of DateTime)

	''' <summary>
	''' Leaves every field as Nothing. Visual Basic still runs AdEntity's parameterless constructor
	''' before this body. Use this route when the values arrive one at a time through the setters.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Assigns the eighteen arguments to the fields strictly by position, with no checks. Several
	''' neighbouring parameters share a type, so order mistakes compile silently. For example,
	''' passing 5 for clientcategoryid and 12 for clientnatureid in swapped positions stores
	''' ClientNatureId = 12 and ClientCategoryId = 5. Named arguments make the pairing explicit.
	''' </summary>
	Public Sub New(ByVal customerid As System.Nullable(Of Int32), ByVal globalclientid As System.Nullable(Of Int32), ByVal bankname As String, ByVal businessregno As String, ByVal kycapplicationno As String, ByVal nostroaccountno As String, ByVal localaccountno As String, ByVal internalglcode As String, ByVal nostroaccountcurrencyid As System.Nullable(Of Int32), ByVal clientnatureid As System.Nullable(Of Int32), ByVal clientcategoryid As System.Nullable(Of Int32), ByVal standardindustrycode As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal passedby As System.Nullable(Of Int32), ByVal passedon As System.Nullable(Of DateTime))
		' The customerid argument is stored even though its attribute marks the column as identity
		' and read-only. A caller can therefore build an instance for an existing row by passing
		' its key here.
		Me._CustomerId = customerid
		Me._GlobalClientId = globalclientid
		Me._BankName = bankname
		Me._BusinessRegNo = businessregno
		Me._KYCApplicationNo = kycapplicationno
		Me._NostroAccountNo = nostroaccountno
		Me._LocalAccountNo = localaccountno
		Me._InternalGLCode = internalglcode
		Me._NostroAccountCurrencyId = nostroaccountcurrencyid
		Me._ClientNatureId = clientnatureid
		Me._ClientCategoryId = clientcategoryid
		Me._StandardIndustryCode = standardindustrycode
		' The audit arguments are taken as given. A Nothing createdon stays Nothing and is not
		' replaced with the current time, and createdby is not filled from any user context.
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._PassedBy = passedby
		Me._PassedOn = passedon
	End Sub
	''' <summary>
	''' The attribute flags this column as identity, auto-increment, primary key and read-only, and
	''' it disallows nulls. The property still has a public setter and starts as Nothing, and
	''' nothing in this class enforces those flags. A new instance therefore reads CustomerId as
	''' Nothing until it is assigned.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CustomerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CustomerId() As System.Nullable(Of Int32)
		Get
			Return Me._CustomerId
		End Get
		Set
			' Accepts any value, including Nothing or a key already used by another instance. No
			' check is made.
			Me._CustomerId = Value
		End Set
	End Property

	''' <summary>
	''' Unlike CustomerId, this column is marked AllowDbNull true, matching its Nullable field. An
	''' unset GlobalClientId reads back as Nothing with HasValue False.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="GlobalClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property GlobalClientId() As System.Nullable(Of Int32)
		Get
			Return Me._GlobalClientId
		End Get
		Set
			Me._GlobalClientId = Value
		End Set
	End Property

	''' <summary>
	''' BankName is declared as a varchar of size 100, unlike the nvarchar strings of size 128 that
	''' follow. A 150-character name is still kept whole by this property, because the setter does
	''' no truncation.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BankName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property BankName() As String
		Get
			Return Me._BankName
		End Get
		Set
			Me._BankName = Value
		End Set
	End Property

	''' <summary>
	''' Nothing and an empty string are different values to this property, and each is stored
	''' exactly as given. The attribute allows database nulls, so either is accepted here.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BusinessRegNo", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
	Public Overridable Property BusinessRegNo() As String
		Get
			Return Me._BusinessRegNo
		End Get
		Set
			Me._BusinessRegNo = Value
		End Set
	End Property

	''' <summary>
	''' Same metadata as the other 128-character nvarchar columns: nullable, not unique, not a key
	''' and not read-only.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="KYCApplicationNo", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
	Public Overridable Property KYCApplicationNo() As String
		Get
			Return Me._KYCApplicationNo
		End Get
		Set
			Me._KYCApplicationNo = Value
		End Set
	End Property

	''' <summary>
	''' The account-number properties hold text, not numbers. Any leading zeros in a value are kept
	''' because no numeric conversion takes place.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="NostroAccountNo", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
	Public Overridable Property NostroAccountNo() As String
		Get
			Return Me._NostroAccountNo
		End Get
		Set
			Me._NostroAccountNo = Value
		End Set
	End Property

	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="LocalAccountNo", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
	Public Overridable Property LocalAccountNo() As String
		Get
			Return Me._LocalAccountNo
		End Get
		Set
			Me._LocalAccountNo = Value
		End Set
	End Property

	''' <summary>
	''' InternalGLCode is the last of the 128-character nvarchar columns. Its getter and setter pass
	''' the field through unchanged, like those above.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="InternalGLCode", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
	Public Overridable Property InternalGLCode() As String
		Get
			Return Me._InternalGLCode
		End Get
		Set
			Me._InternalGLCode = Value
		End Set
	End Property

	''' <summary>
	''' Held as Int32? with IsForeignKey false and FkTableName Nothing, so the attribute names no
	''' referenced table. Any integer, including 0 or a negative number, is accepted, as is Nothing.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NostroAccountCurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property NostroAccountCurrencyId() As System.Nullable(Of Int32)
		Get
			Return Me._NostroAccountCurrencyId
		End Get
		Set
			Me._NostroAccountCurrencyId = Value
		End Set
	End Property

	''' <summary>
	''' ClientNatureId and ClientCategoryId have identical attribute metadata, so only the
	''' ColumnName value tells them apart.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ClientNatureId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ClientNatureId() As System.Nullable(Of Int32)
		Get
			Return Me._ClientNatureId
		End Get
		Set
			Me._ClientNatureId = Value
		End Set
	End Property

	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ClientCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ClientCategoryId() As System.Nullable(Of Int32)
		Get
			Return Me._ClientCategoryId
		End Get
		Set
			Me._ClientCategoryId = Value
		End Set
	End Property

	''' <summary>
	''' StandardIndustryCode has the smallest declared size, 10, as a varchar. A longer code is
	''' still kept whole by this property.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="StandardIndustryCode", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property StandardIndustryCode() As String
		Get
			Return Me._StandardIndustryCode
		End Get
		Set
			Me._StandardIndustryCode = Value
		End Set
	End Property

	''' <summary>
	''' CreatedBy, LastModifiedBy and PassedBy are all plain Int32? columns whose attributes mark
	''' them as nullable and not foreign keys.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
		Get
			Return Me._CreatedBy
		End Get
		Set
			Me._CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' Maps DateTime? to DbType.DateTime with the provider type SqlDateTime. The property itself
	''' keeps the full DateTime it is given, including ticks and Kind, without rounding.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set
			Me._CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' This setter does not update LastModifiedOn. Callers that change one of the pair set the
	''' other separately.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
		Get
			Return Me._LastModifiedBy
		End Get
		Set
			Me._LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' No ordering against CreatedOn is checked, so a LastModifiedOn earlier than CreatedOn is
	''' stored as given.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set
			Me._LastModifiedOn = Value
		End Set
	End Property

	''' <summary>
	''' PassedBy and PassedOn are independent, so PassedOn can hold a value while PassedBy is
	''' Nothing, or the reverse.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PassedBy() As System.Nullable(Of Int32)
		Get
			Return Me._PassedBy
		End Get
		Set
			Me._PassedBy = Value
		End Set
	End Property

	''' <summary>
	''' The last of the three DateTime? columns, with the same datetime metadata as CreatedOn and
	''' LastModifiedOn.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property PassedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._PassedOn
		End Get
		Set
			' Like every setter in this class, it only assigns the field and raises no change
			' notification. Code that needs to know which properties changed must track that
			' itself.
			Me._PassedOn = Value
		End Set
	End Property

End Class
End Namespace
