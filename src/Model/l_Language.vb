Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic


Namespace Model
	''' <summary>
	''' Holds one language row as nullable values, with one private field per column, each exposed
	''' through an Overridable property that carries AdDbColumnInfo column metadata; no property
	''' validates or converts what it stores.
	''' </summary>
	Public Class l_Language

		''' <summary>
		''' Leaves every field at Nothing, so each nullable property reads back with no value, and
		''' Name reads back as Nothing, until something is assigned.
		''' </summary>
		Public Sub New()
		End Sub 'New


		''' <summary>
		''' Copies each argument straight into its backing field in parameter order, bypassing the
		''' property setters, so a subclass that overrides a setter never sees these initial values.
		''' </summary>
		Public Sub New(ByVal languageid As Decimal?, ByVal name As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifyby As Integer?, ByVal lastmodifiedon As DateTime?)
			Me._LanguageId = languageid
			Me._Name = name
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifyBy = lastmodifyby
			Me._LastModifiedOn = lastmodifiedon
		End Sub 'New


		''' <summary>
		''' Decimal? rather than Decimal lets an instance that has not been saved yet carry no key
		''' value at all.
		''' </summary>
		Private _LanguageId As Decimal?

		''' <summary>
		''' Marks the column as an identity, auto-increment, read-only primary key of SQL type
		''' numeric with precision 18 and scale 0; the setter below still accepts any value,
		''' including Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Decimal, ColumnDescription:="", ColumnName:="LanguageId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, _
		IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
		DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
		 IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, _
		 NumericScale:=0, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property LanguageId() As Decimal?
			Get
				Return Me._LanguageId
			End Get
			Set(ByVal Value As Decimal?)
				Me._LanguageId = Value
			End Set
		End Property
		''' <summary>
		''' Holds the name exactly as assigned, with no trimming or length handling.
		''' </summary>
		Private _Name As String

		''' <summary>
		''' Records a non-null varchar column of size 100; these limits live only in the metadata,
		''' and the setter checks neither.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, _
		IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
		DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
		NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Name() As String
			Get
				Return Me._Name
			End Get
			Set(ByVal Value As String)
				Me._Name = Value
			End Set
		End Property
		''' <summary>
		''' Holds the creator's id; Integer? keeps an unknown creator distinct from an id of zero.
		''' </summary>
		Private _CreatedBy As Integer?

		''' <summary>
		''' Records a nullable int column of 4 bytes and precision 10, matching the Integer?
		''' property type.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
		IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
		DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
		NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Integer?
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal Value As Integer?)
				Me._CreatedBy = Value
			End Set
		End Property
		''' <summary>
		''' DateTime? lets an unset creation time stay distinct from DateTime.MinValue.
		''' </summary>
		Private _CreatedOn As DateTime?

		''' <summary>
		''' Records a nullable SQL datetime column of 8 bytes with precision 23 and scale 3.
		''' </summary>
		<AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
		IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
		DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
		NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As DateTime?
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal Value As DateTime?)
				Me._CreatedOn = Value
			End Set
		End Property
		''' <summary>
		''' Has the same nullable Integer shape as CreatedBy, but for whoever last changed the row.
		''' </summary>
		Private _LastModifyBy As Integer?

		<AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
		IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
		DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
		NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifyBy() As Integer?
			Get
				Return Me._LastModifyBy
			End Get
			Set(ByVal Value As Integer?)
				Me._LastModifyBy = Value
			End Set
		End Property
		''' <summary>
		''' Has the same nullable DateTime shape as CreatedOn, but for the last change.
		''' </summary>
		Private _LastModifiedOn As DateTime?

		<AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
		IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
		DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
		NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As DateTime?
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal Value As DateTime?)
				' Stores only what the caller passes; nothing in this class stamps the
				' modification time automatically.
				Me._LastModifiedOn = Value
			End Set
		End Property
	End Class 'l_Language
End Namespace
