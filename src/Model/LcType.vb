' Holds one LcType record as an AdEntity: an identity key, a type name and four audit values for
' who created and last changed the record and when. Each value sits in a private nullable field
' that its property reads and writes directly. Each property carries an AdDbColumnInfo attribute
' with its column name, database type, size, nullability and key flags. The object can start empty
' and be filled through the setters, or be filled at once by the six-argument constructor. No
' member depends on another, and no call order is required.
Imports Pelravia.Bank.Model
Imports Pelravia.Components.AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Adds no behaviour beyond field storage. Every property is Overridable, so a subclass can
	''' replace any getter or setter without changing how the attribute metadata is declared.
	''' </summary>
	Public Class LcType
		Inherits AdEntity


		'lctypeid 
		'typename 
		'createdby 
		'createdon 
		'lastmodifiedby 
		'lastmodifiedon 

#Region "Private Members"
		''' <summary>
		''' Every field starts as Nothing, so on a new object HasValue is False for the nullable
		''' ones and TypeName is a null reference rather than an empty string.
		''' </summary>
		Private _LcTypeId As System.Nullable(Of Int32) = Nothing
		Private _TypeName As String = Nothing
		Private _CreatedBy As System.Nullable(Of Int32) = Nothing
		Private _CreatedOn As System.Nullable(Of DateTime) = Nothing
		Private _LastModifiedBy As System.Nullable(Of Int32) = Nothing
		Private _LastModifiedOn As System.Nullable(Of DateTime) = Nothing
#End Region

#Region "Constructors"
		''' <summary>
		''' Leaves all six fields at Nothing, so a caller who sets only TypeName gets an object
		''' whose key and audit values are all empty.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Copies the arguments straight into the fields without checks. Its parameter order (id,
		''' name, creator, created time, modifier, modified time) must be matched positionally by
		''' callers, because the three Int32 and two DateTime arguments would accept a swapped value
		''' silently.
		''' </summary>
		Public Sub New(ByVal lctypeid As System.Nullable(Of Int32), ByVal typename As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			MyBase.New()
			Me._LcTypeId = lctypeid
			Me._TypeName = typename
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon

		End Sub


#End Region


#Region "Public Properties"
		''' <summary>
		''' The attribute marks this column as primary key, identity, auto-increment, read-only and
		''' not nullable. The property still has a public setter that stores any value, including
		''' Nothing, unchanged.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LcTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LcTypeId() As System.Nullable(Of Int32)
			Get
				Return _LcTypeId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_LcTypeId = value
			End Set
		End Property 'LcTypeId

		''' <summary>
		''' ColumnSize 500 and AllowDbNull True are metadata only. The setter checks neither length
		''' nor content, so a longer string, an empty string or Nothing is kept as given.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="TypeName", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property TypeName() As String
			Get
				Return _TypeName
			End Get
			Set(ByVal value As String)
				_TypeName = value
			End Set
		End Property 'TypeName

		''' <summary>
		''' The audit columns that follow are all marked nullable. Nothing in this class fills them
		''' automatically, so they stay empty unless a caller sets them.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property 'CreatedBy

		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property 'CreatedOn

		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property 'LastModifiedBy

		''' <summary>
		''' Stored exactly as passed, with no time zone conversion or rounding done here. The
		''' attribute declares it as a datetime column.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property 'LastModifiedOn
#End Region

	End Class 'LcType

End Namespace
