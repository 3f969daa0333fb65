Imports System
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' Holds the values of one database row as a plain data object: an identity key, a required name,
''' and fields recording who created and last changed the row and when. Each value sits in a private
''' field behind an Overridable property. Each property's AdDbColumnInfoAttribute records the
''' column's name, database type, size, nullability and key flags for any code that reads that
''' metadata. An instance is built either empty and filled one property at a time, or all at once
''' through the six-argument constructor. No member checks or converts the values it stores.
''' </summary>
Public Class h_DiscipAction

	''' <summary>
	''' The key is Nullable even though its column disallows nulls. The attribute marks the column
	''' as identity, auto-increment and read-only, so a record not yet inserted has no value until
	''' the database assigns one.
	''' </summary>
	Private _DiscipActionId As [Nullable](Of Integer)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DiscipActionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
	DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property DiscipActionId() As [Nullable](Of Integer)
		Get
			Return _DiscipActionId
		End Get
		Set(ByVal value As [Nullable](Of Integer))
			_DiscipActionId = value
		End Set
	End Property
	''' <summary>
	''' The attribute describes a non-null varchar column of size 50, but the setter stores any
	''' string, including Nothing or longer text. That limit holds only where the metadata or the
	''' database enforces it.
	''' </summary>
	Private _Name As String
	''' <summary>
	''' Stores discipline Action
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
	DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
	CoreDbType:="varchar")> _
	Public Overridable Property Name() As String
		Get
			Return _Name
		End Get
		Set(ByVal value As String)
			_Name = value
		End Set
	End Property
	Private _CreatedBy As [Nullable](Of Integer)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
	DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As [Nullable](Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As [Nullable](Of Integer))
			_CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' This is the only column whose attribute sets HasDefaultValue to True, with DefaultValue 0.
	''' The property itself still starts as Nothing until it is assigned.
	''' </summary>
	Private _CreatedOn As [Nullable](Of DateTime)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
	DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
	CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As [Nullable](Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As [Nullable](Of DateTime))
			_CreatedOn = value
		End Set
	End Property
	''' <summary>
	''' The attribute's ColumnName is spelled exactly like the property, LastModfiedBy. It is a
	''' separate string, so renaming the property would not change the column name the attribute
	''' carries.
	''' </summary>
	Private _LastModfiedBy As [Nullable](Of Integer)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModfiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
	DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int")> _
	Public Overridable Property LastModfiedBy() As [Nullable](Of Integer)
		Get
			Return _LastModfiedBy
		End Get
		Set(ByVal value As [Nullable](Of Integer))
			_LastModfiedBy = value
		End Set
	End Property
	Private _LastModifiedOn As [Nullable](Of DateTime)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
	DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
	CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As [Nullable](Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As [Nullable](Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' Leaves every field Nothing, so the five Nullable properties report no value and Name returns
	''' Nothing.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Parameters map one-to-one, in declaration order, to the key, name, creator, creation time,
	''' last modifier and last modification time, with no checks on any of them.
	''' </summary>
	Public Sub New(ByVal discipactionid As [Nullable](Of Integer), ByVal name As String, ByVal createdby As [Nullable](Of Integer), ByVal createdon As [Nullable](Of DateTime) _
	, ByVal lastmodfiedby As [Nullable](Of Integer), ByVal lastmodifiedon As [Nullable](Of DateTime))
		' Assigns the backing fields directly rather than going through the Overridable
		' properties. A subclass override of a setter therefore does not run during construction.
		_DiscipActionId = discipactionid
		_Name = name
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModfiedBy = lastmodfiedby
		_LastModifiedOn = lastmodifiedon
	End Sub
End Class
End Namespace
