Imports System.Security

Namespace Model

	''' <summary>
	''' Holds one registered mobile-number record for an account as a plain set of nullable values,
	''' with no logic beyond storing and returning them. Each property is tagged with column
	''' metadata giving its database name, type, size, nullability, default and key flags, which
	''' other code can read by reflection to map rows to instances. Instances can be built empty and
	''' filled through the setters, or filled in one step through the eight-argument constructor. No
	''' member checks or converts a value, so every rule in the metadata is left to the code that
	''' reads it.
	''' </summary>
	Public Class sms_registeredAccount
		#Region "Fields"
		''' <summary>
		''' Every value type is wrapped in Nullable so that Nothing can mean a value not yet loaded
		''' or assigned, distinct from zero, False or a default date.
		''' </summary>
		Private _RegisteredAccountId As Nullable(Of Integer)
		Private _AccountId As Nullable(Of Integer)
		Private _MobileNo As String
		Private _IsActive As Nullable(Of Boolean)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifyBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)
			#End Region

		''' <summary>
		''' Initializes a new instance of the <see cref="sms_registeredAccount"/> class.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Initializes a new instance of the <see cref="sms_registeredAccount"/> class.
		''' </summary>
		''' <param name="registeredaccountid">The _registeredaccountid.</param>
		''' <param name="accountid">The _accountid.</param>
		''' <param name="mobileno">The _mobileno.</param>
		''' <param name="isactive">The _isactive.</param>
		''' <param name="createdby">The _createdby.</param>
		''' <param name="createdon">The _createdon.</param>
		''' <param name="lastmodifyby">The _lastmodifyby.</param>
		''' <param name="lastmodifiedon">The _lastmodifiedon.</param>
		Public Sub New(registeredaccountid As Nullable(Of Integer), accountid As Nullable(Of Integer), mobileno As String, isactive As Nullable(Of Boolean), createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime),lastmodifyby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime))
				' Visual Basic names are case-insensitive, so these lowercase names refer to the
				' backing fields declared above; each argument is stored exactly as given,
				' including Nothing, and no setter runs.
				Me._registeredaccountid = registeredaccountid
				Me._accountid = accountid
				Me._mobileno = mobileno
				Me._isactive = isactive
				Me._createdby = createdby
				Me._createdon = createdon
				Me._lastmodifyby = lastmodifyby
				Me._lastmodifiedon = lastmodifiedon
		End Sub

		#Region "Public Properties"
		''' <summary>
		''' The metadata marks this column as identity, auto-increment, primary key and read-only,
		''' meaning the database generates it; the setter still accepts any value, so a new instance
		''' carries Nothing until one is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RegisteredAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, dataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property RegisteredAccountId() As Nullable(Of Integer)
			Get
		Return _RegisteredAccountId
			End Get
			Set
				' All properties are Overridable, so a derived type may wrap these getters and
				' setters, while the constructor writes the fields directly and bypasses any such
				' override.
				_RegisteredAccountId = Value
			End Set
		End Property

		''' <summary>
		''' The metadata declares this column as not accepting nulls, so a record meant for storage
		''' needs a value here even though the property type allows Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property AccountId() As Nullable(Of Integer)
			Get
		Return _AccountId
			End Get
			Set
				_AccountId = Value
			End Set
		End Property

		''' <summary>
		''' Declared as a fixed-length char column of 13 characters; the setter neither trims nor
		''' checks length, and a char column pads shorter values with trailing spaces, so a 10-digit
		''' number read back comes with three spaces and will not equal the string written.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.String, ColumnDescription:="", ColumnName:="MobileNo", ColumnOrdinal:=0, ColumnSize:=13, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), CoreDbType:="char")>
		Public Overridable Property MobileNo() As String
			Get
		Return _MobileNo
			End Get
			Set
				_MobileNo = Value
			End Set
		End Property

		''' <summary>
		''' The metadata records a column default of 1, so when the database supplies an omitted
		''' value the record starts active; Nothing in this property is the unset state, not False.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(Boolean), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=1, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
		Public Overridable Property IsActive() As Nullable(Of Boolean)
			Get
		Return _IsActive
			End Get
			Set
				_IsActive = Value
			End Set
		End Property

		''' <summary>
		''' This and the remaining audit columns allow database nulls, so Nothing here is a
		''' legitimate stored value as well as the unset state.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
		Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property

		''' <summary>
		''' Declared as datetime with scale 3, so only milliseconds are kept; a DateTime with finer
		''' ticks, such as 12:00:00.0004, will not compare equal to itself after a round trip
		''' through the column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
		Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property

		''' <summary>
		''' Holds the modifier as an integer identifier like CreatedBy; nothing in this class
		''' updates it or LastModifiedOn when other properties change, so callers must set both.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifyBy() As Nullable(Of Integer)
			Get
		Return _LastModifyBy
			End Get
			Set
				_LastModifyBy = Value
			End Set
		End Property

		''' <summary>
		''' Has the same millisecond precision as CreatedOn, so comparisons between the two
		''' timestamps, or with an in-memory DateTime, should allow for that rounding.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, dataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
		Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property

		#End Region

	End Class
End Namespace
