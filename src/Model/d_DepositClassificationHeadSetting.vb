' Holds one deposit classification head setting: the account head it refers to, the name and
' position that head gets on a report, and who created or last changed the setting and when. Each
' column is backed by a Nullable field (or a String) and exposed through an Overridable property.
' The attribute on each property records the matching database column's type, size, nullability
' and key or foreign-key links. The class has no logic of its own: constructors copy values in and
' properties only read or write their fields, so no call order is required.
Imports System.Data
Imports System
Imports Pelravia.BankEntityModel
Namespace Model
Public Class d_DepositClassificationHeadSetting


#Region "Constructors"


	''' <summary>
	''' Leaves every field at Nothing so callers can fill the properties one at a time; an instance
	''' built this way has no key, account head or print order until those are set.
	''' </summary>
	Public Sub New()
	End Sub


	''' <summary>
	''' Copies each argument straight into its field with no checks. Nothing is kept as given, even
	''' for columns whose attribute says AllowDbNull False, so required values are not enforced at
	''' this point.
	''' </summary>
	Public Sub New(ByVal depositclassificationheadsettingid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal aliasheadname As String, ByVal printorder As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
		Me._DepositClassificationHeadSettingId = depositclassificationheadsettingid
		Me._AccountHeadId = accountheadid
		Me._AliasHeadName = aliasheadname
		Me._PrintOrder = printorder
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region "Properties"

	''' <summary>
	''' Backing field for the key; Nothing means no key value has been assigned yet.
	''' </summary>
	Private _DepositClassificationHeadSettingId As System.Nullable(Of Integer)
	''' <summary>
	''' The attribute marks this column as primary key, identity, auto-increment and read-only, so
	''' the database supplies the value. Every attribute in this class gives ColumnOrdinal 0, so
	''' ColumnName is the value that tells the columns apart.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DepositClassificationHeadSettingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property DepositClassificationHeadSettingId() As System.Nullable(Of Integer)
		Get
			Return Me._DepositClassificationHeadSettingId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._DepositClassificationHeadSettingId = Value
		End Set
	End Property

	Private _AccountHeadId As System.Nullable(Of Integer)
	''' <summary>
	''' The attribute marks this as a foreign key to AccountHeadId in g_AccountHead with AllowDbNull
	''' False. The property is still Nullable, so it can hold Nothing until the object is saved.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Id of account head", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
		Get
			Return Me._AccountHeadId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._AccountHeadId = Value
		End Set
	End Property

	Private _AliasHeadName As String
	''' <summary>
	''' The attribute gives a varchar column of size 50. The setter neither trims nor checks length,
	''' so a longer or empty string is accepted here and only the database can reject it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="name of head for displaying on report", ColumnName:="AliasHeadName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property AliasHeadName() As String
		Get
			Return Me._AliasHeadName
		End Get
		Set(ByVal Value As String)
			Me._AliasHeadName = Value
		End Set
	End Property

	''' <summary>
	''' Backing field for the report position; it stays Nothing until a value is set.
	''' </summary>
	Private _PrintOrder As System.Nullable(Of Integer)
	''' <summary>
	''' The attribute describes the position of the account head on the report. The setter applies
	''' no range or uniqueness check, so two settings may hold the same value, or a negative one.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Order of account head on report", ColumnName:="PrintOrder", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PrintOrder() As System.Nullable(Of Integer)
		Get
			Return Me._PrintOrder
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._PrintOrder = Value
		End Set
	End Property

	''' <summary>
	''' Backing field for the creator; like the other audit fields, it is filled only by the
	''' constructor or by its setter.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Integer)
	''' <summary>
	''' Audit column with AllowDbNull True, so Nothing is a valid stored state. Nothing in this
	''' class fills it in automatically.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' Backing field for the creation time; the setter does not stamp the current time.
	''' </summary>
	Private _CreatedOn As System.Nullable(Of DateTime)
	''' <summary>
	''' The attribute maps this to a datetime column with precision 23 and scale 3, using
	''' SqlDateTime as the provider type.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			Me._CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' Backing field for the user who made the last change.
	''' </summary>
	Private _LastModifiedBy As System.Nullable(Of Integer)
	''' <summary>
	''' Like CreatedBy, this column allows Nothing. It changes only when a caller sets it, so
	''' editing other properties does not update it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' Backing field for the time of the last change.
	''' </summary>
	Private _LastModifiedOn As System.Nullable(Of DateTime)
	''' <summary>
	''' A datetime audit column that allows Nothing. It is not refreshed when other properties
	''' change, so callers that edit a setting must assign it themselves.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
			Me._LastModifiedOn = Value
		End Set
	End Property

#End Region

End Class
End Namespace
