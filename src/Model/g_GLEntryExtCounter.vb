' Holds one row of a general-ledger entry tied to an external counter as plain nullable fields,
' with one read/write property per column. Each property carries an AdDbColumnInfoAttribute that
' describes its database column: name, DbType, size, nullability, identity and primary-key flags,
' and any foreign-key target table. Code that reads these attributes can map columns to properties
' without hard-coded names. The class holds no other logic; it only stores values and adds no
' validation. State lives in the private fields, which the two constructors and the property
' setters write directly.
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports com.AdFactors.DataAccess

Namespace Model
''' <summary>
''' This object represents the properties and methods of a g_GLEntryExtCounter.
''' </summary>
Public Class g_GLEntryExtCounter
	Inherits AdEntity

#Region " Class Member Declarations "
	''' <summary>
	''' Every key, lookup and audit column is held as Nullable(Of Integer), so an unloaded or unset
	''' value is Nothing rather than 0. A caller can then tell "not assigned" apart from a real
	''' zero.
	''' </summary>
	Private _GLEntryExtCounterId, _OrgElementId, _ExtCounterId, _AccountHeadId, _TransactionType, _ModeOfTransaction, _CreatedBy, _LastModifiedBy As Nullable(Of Integer)
	''' <summary>
	''' Uses Decimal to match the money column type described on TransactionAmount, so amounts keep
	''' exact decimal values instead of binary floating-point values.
	''' </summary>
	Private _TransactionAmount As Nullable(Of Decimal)
	''' <summary>
	''' A plain String, so an absent narration is Nothing; the Narration attribute allows a null
	''' column.
	''' </summary>
	Private _Narration As String
	''' <summary>
	''' DateTime values are nullable for the same reason as the integer fields: Nothing means the
	''' date was never set.
	''' </summary>
	Private _TransactionDate, _CreatedOn, _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Leaves every field at Nothing, so a caller can fill properties one at a time.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies each argument into its field as given, with no checks or defaults. Parameter order
    ''' differs from field declaration order: transactiondate is the fourth argument, between
    ''' extcounterid and accountheadid. Positional calls must follow this signature. For example,
    ''' New(Nothing, 5, 7, d, 12, 250.00D, 1, Nothing, "x", 3, now, Nothing, Nothing) leaves
    ''' GLEntryExtCounterId and ModeOfTransaction unset and AccountHeadId = 12.
    ''' </summary>
    Public Sub New(ByVal glentryextcounterid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal extcounterid As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByVal accountheadid As Nullable(Of Integer), ByVal transactionamount As Nullable(Of Decimal), ByVal transactiontype As Nullable(Of Integer), ByVal modeoftransaction As Nullable(Of Integer), ByVal narration As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        Me._GLEntryExtCounterId = glentryextcounterid
        Me._OrgElementId = orgelementid
        Me._ExtCounterId = extcounterid
        Me._TransactionDate = transactiondate
        Me._AccountHeadId = accountheadid
        Me._TransactionAmount = transactionamount
        Me._TransactionType = transactiontype
        Me._ModeOfTransaction = modeoftransaction
        Me._Narration = narration
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region " Public Properties "

	''' <summary>
	''' The metadata marks this column as the primary key, an identity, auto-increment and
	''' read-only, so its value comes from the database. A new row normally leaves it Nothing. The
	''' setter is still public, for example to fill it after a load.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GLEntryExtCounterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property GLEntryExtCounterId() As Nullable(Of Integer)
		Get
			Return _GLEntryExtCounterId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_GLEntryExtCounterId = value
		End Set
	End Property

	''' <summary>
	''' Marked as a foreign key to OrgElementId in g_OrgElement and as not nullable in the database.
	''' The Nullable property type still accepts Nothing, so the class itself does not enforce that
	''' a value is present.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property OrgElementId() As Nullable(Of Integer)
		Get
			Return _OrgElementId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_OrgElementId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to ExtCounterId in b_ExtCounter. Like OrgElementId, the column is declared not
	''' nullable while the property can hold Nothing.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ExtCounterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ExtCounterId", FkTableName:="b_ExtCounter", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ExtCounterId() As Nullable(Of Integer)
		Get
			Return _ExtCounterId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_ExtCounterId = value
		End Set
	End Property

	''' <summary>
	''' A datetime column declared not nullable. The attribute records precision 23 and scale 3 for
	''' the SQL datetime type.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property TransactionDate() As Nullable(Of DateTime)
		Get
			Return _TransactionDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_TransactionDate = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to AccountHeadId in g_AccountHead, declared not nullable.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountHeadId() As Nullable(Of Integer)
		Get
			Return _AccountHeadId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_AccountHeadId = value
		End Set
	End Property

	''' <summary>
	''' Mapped to a SQL money column with provider type SqlMoney and declared not nullable. The
	''' value is stored as given, with no sign or range check.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
	Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
		Get
			Return _TransactionAmount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			_TransactionAmount = value
		End Set
	End Property

	''' <summary>
	''' A plain integer code with no foreign-key entry in its metadata, so no lookup table is named
	''' for it here. Declared not nullable.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property TransactionType() As Nullable(Of Integer)
		Get
			Return _TransactionType
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_TransactionType = value
		End Set
	End Property

	''' <summary>
	''' Unlike TransactionType, this column is declared nullable, so leaving it Nothing is
	''' consistent with its metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ModeOfTransaction", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ModeOfTransaction() As Nullable(Of Integer)
		Get
			Return _ModeOfTransaction
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_ModeOfTransaction = value
		End Set
	End Property

	''' <summary>
	''' Described as a nullable varchar column of size 1000 with DbType.String. The setter stores
	''' the string unchanged, whatever its length.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.String, ColumnDescription:="", ColumnName:="Narration", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Narration() As String
		Get
			Return _Narration
		End Get
		Set(ByVal value As String)
			_Narration = value
		End Set
	End Property

	''' <summary>
	''' Audit field for the creating user's id. Its column is nullable, and no code here fills it
	''' automatically.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' Audit timestamp for creation. The class never sets it itself; a value appears only if the
	''' constructor or a caller supplies it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property

	''' <summary>
	''' Audit field for the last modifying user's id. It is nullable and is not updated when other
	''' properties change.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Audit timestamp for the last change. It is written only through this property or the full
	''' constructor, never by the other setters.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property

#End Region

End Class
End Namespace
