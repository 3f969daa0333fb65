' Holds one row of designation data as a plain in-memory object, with one property per table
' column and no behaviour beyond storing values. Each property is backed by a private field, and
' the AdDbColumnInfo attribute on it records that column's name, database type, size, nullability
' and key flags. Callers either start from the empty constructor and set properties one by one, or
' pass every value to the parametric constructor. No member checks values against the attribute
' metadata, so size limits, non-null flags and defaults are not enforced here.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can add validation or change tracking in its
''' accessors without altering this class.
''' </summary>
Public Class g_Designation

#Region "Public Constructors"

	''' <summary>
	''' This is default Constructor
	''' </summary>
	Public Sub New()
		' Leaves every field at Nothing, so each Nullable property reports HasValue False and each
		' string property is Nothing until it is assigned.
		MyBase.New()
	End Sub

	''' <summary>
	''' This is parametric Constructor
	''' </summary>
	Public Sub New ( _
ByVal designationid as System.Nullable(Of Integer), _
ByVal levelno as System.Nullable(Of Integer), _
ByVal code as String, _
ByVal name as String, _
ByVal shortname as String, _
ByVal status as String, _
ByVal statusdate as System.Nullable(Of DateTime), _
ByVal createdby as System.Nullable(Of Integer), _
ByVal createdon as System.Nullable(Of DateTime), _
ByVal lastmodifiedby as System.Nullable(Of Integer), _
ByVal lastmodifiedon as System.Nullable(Of DateTime))
		' Writes the backing fields directly instead of going through the properties, so a derived
		' class that overrides a setter will not see these initial values pass through its
		' override.
		Me._DesignationId = designationid
		Me._LevelNo = levelno
		Me._Code = code
		Me._Name = name
		Me._ShortName = shortname
		Me._Status = status
		Me._StatusDate = statusdate
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region "Public Properties"

	''' <summary>
	''' The attribute marks this column as the identity, auto-increment, read-only primary key, but
	''' the property keeps a public setter, so the read-only flag is metadata only. A new object
	''' built with the empty constructor has no key value (HasValue False) until one is assigned.
	''' </summary>
	Private _DesignationId as System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property DesignationId() As System.Nullable(Of Integer)
		Get
			Return _DesignationId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
					 ' Stores any value, including Nothing, even though the attribute records
					 ' AllowDbNull False for this column.
					 _DesignationId = Value
		End Set
	End Property

	''' <summary>
	''' The metadata marks this column as not nullable and gives it no default value, yet the
	''' Nullable type lets the object hold Nothing.
	''' </summary>
	Private _LevelNo as System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LevelNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LevelNo() As System.Nullable(Of Integer)
		Get
			Return _LevelNo
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
					 _LevelNo = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a fixed-width char column of size 10. The setter does not trim or
	''' reject longer input, so a 12-character string is stored unchanged in the object.
	''' </summary>
	Private _Code as String
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
	Public Overridable Property Code() As String
		Get
			Return _Code
		End Get
		Set(ByVal Value As String)
					 _Code = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a varchar column of at most 50 characters that does not allow nulls.
	''' The property itself accepts Nothing or a longer string without complaint.
	''' </summary>
	Private _Name as String
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Name() As String
		Get
			Return _Name
		End Get
		Set(ByVal Value As String)
					 _Name = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a non-null varchar column limited to 25 characters. As with Name, no
	''' length check is made when the value is set.
	''' </summary>
	Private _ShortName as String
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ShortName", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property ShortName() As String
		Get
			Return _ShortName
		End Get
		Set(ByVal Value As String)
					 _ShortName = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a one-character, non-null char column whose database default is "A".
	''' The object does not apply that default, so Status stays Nothing after the empty constructor
	''' unless a caller sets it.
	''' </summary>
	Private _Status as String
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:="A", IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
	Public Overridable Property Status() As String
		Get
			Return _Status
		End Get
		Set(ByVal Value As String)
					 _Status = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a nullable datetime column with precision 23 and scale 3, so Nothing
	''' here matches a missing database value.
	''' </summary>
	Private _StatusDate as System.Nullable(Of DateTime)
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="StatusDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property StatusDate() As System.Nullable(Of DateTime)
		Get
			Return _StatusDate
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
					 _StatusDate = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a nullable int column with no default. Nothing is stored unchanged
	''' and is never replaced with zero.
	''' </summary>
	Private _CreatedBy as System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
					 _CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' The metadata flags a database default for this nullable datetime column, but the object
	''' never fills it in. CreatedOn stays Nothing until it is set explicitly.
	''' </summary>
	Private _CreatedOn as System.Nullable(Of DateTime)
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
					 _CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a nullable int column. Like CreatedBy, this property stores whatever
	''' it is given, with no link to the other audit fields.
	''' </summary>
	Private _LastModifiedBy as System.Nullable(Of Integer)
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
					 _LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' The metadata describes a nullable datetime column with no default. No member updates this
	''' value, or LastModifiedBy, when other properties change.
	''' </summary>
	Private _LastModifiedOn as System.Nullable(Of DateTime)
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal Value As System.Nullable(Of DateTime))
					 ' This assignment is not coordinated with LastModifiedBy, so callers must set
					 ' both audit properties themselves if they need them to agree.
					 _LastModifiedOn = Value
		End Set
	End Property

#End Region

End Class
End Namespace
