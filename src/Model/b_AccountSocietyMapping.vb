' Holds one row of a table that links an account to a registration number, kept as nullable fields
' behind overridable properties. Each property carries an AdDbColumnInfo attribute that records
' its database column: name, type, size, nullability, key and foreign-key details. Values arrive
' either through the full constructor or one property at a time after the empty constructor.
' Nothing in the class checks a value or keeps one field in step with another.
Namespace Model
Public Class b_AccountSocietyMapping
	''' <summary>
	''' Nothing after the empty constructor, so an unset key can be told apart from any stored
	''' number.
	''' </summary>
	Private _AccountSocietyMappingId As Int32?
	Private _AccountId As Int32?
	Private _RegistrationNo As String
	Private _CreatedBy As Int32?
	Private _CreatedOn As DateTime?
	Private _LastModifiedBy As Int32?
	Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Leaves every field Nothing, ready to be filled property by property.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies each argument straight into its field, in the order the fields are declared. No
    ''' argument is checked, so Nothing for AccountId or RegistrationNo is accepted even though
    ''' their attributes mark those columns as not nullable.
    ''' </summary>
    Public Sub New(ByVal accountsocietymappingid As Int32?, ByVal accountid As Int32?, ByVal registrationno As String, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        _AccountSocietyMappingId = accountsocietymappingid
        _AccountId = accountid
        _RegistrationNo = registrationno
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' The attribute records this column as primary key, identity, auto-increment and read-only,
    ''' while the property itself accepts any value. Those rules live only as metadata on this
    ''' class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountSocietyMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountSocietyMappingId() As Int32?
		Get
			Return _AccountSocietyMappingId
		End Get
		Set(ByVal Value As Int32?)
			_AccountSocietyMappingId = value
		End Set
	End Property


    ''' <summary>
    ''' Recorded as a foreign key to AccountId in b_Account and as not nullable; the Int32? type
    ''' still allows Nothing regardless.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountId() As Int32?
		Get
			Return _AccountId
		End Get
		Set(ByVal Value As Int32?)
			_AccountId = value
		End Set
	End Property


    ''' <summary>
    ''' The attribute describes a 50-character char column, but the setter applies no length check,
    ''' so any string passes here unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="RegistrationNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="char")> _
Public Overridable Property RegistrationNo() As String
		Get
			Return _RegistrationNo
		End Get
		Set(ByVal Value As String)
			_RegistrationNo = value
		End Set
	End Property


    ''' <summary>
    ''' CreatedBy and CreatedOn are nullable columns, and nothing in this class fills them; they
    ''' hold only what the constructor or a caller supplies.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Int32?
		Get
			Return _CreatedBy
		End Get
		Set(ByVal Value As Int32?)
			_CreatedBy = value
		End Set
	End Property


    ''' <summary>
    ''' Precision 23 and scale 3 match the SQL datetime type named in CoreDbType. A DateTime held
    ''' here can carry finer ticks than that column keeps.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As DateTime?
		Get
			Return _CreatedOn
		End Get
		Set(ByVal Value As DateTime?)
			_CreatedOn = value
		End Set
	End Property


    ''' <summary>
    ''' The last-modified pair mirrors the created pair and is likewise never set inside the class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Int32?
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal Value As Int32?)
			_LastModifiedBy = value
		End Set
	End Property


    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As DateTime?
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal Value As DateTime?)
			' Plain assignment with no change tracking, so setting this value leaves
			' LastModifiedBy and every other field as they were.
			_LastModifiedOn = value
		End Set
    End Property


End Class
End Namespace
