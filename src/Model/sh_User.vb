Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Data holder for one sh_User row, in which each column is a nullable property and Nothing
	''' means no value. sh_UserDalc.Update reads Nothing as leave unchanged, while Insert writes it
	''' as NULL. The public property names also serve as column names for the reflection-based
	''' mapping in sh_UserDalc, so renaming or adding a property changes those mappings.
	''' </summary>
	Public Class sh_User
		''' <summary>
		''' Constructor
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Copies each argument straight into its backing field, bypassing the Overridable setters,
		''' so setter overrides in a derived class do not run during construction.
		''' </summary>
		Public Sub New(ByVal userid As Integer?,ByVal username As String,ByVal loginid As String,ByVal password As String,ByVal startdate As Date?,ByVal isactive As Boolean?,ByVal level As Integer?)
			_UserId = userid
			_UserName = username
			_LoginId = loginid
			_Password = password
			_StartDate = startdate
			_IsActive = isactive
			_Level = level
		End Sub
		#Region "Public Properties"

		''' <summary>
		''' Nullable so an object can exist without a key. BuildList sets it from the row, while
		''' Insert returns the new key through its ByRef argument rather than through this field.
		''' </summary>
		Private _UserId As Integer?
		
		''' <summary>
		''' The attribute marks this column as the identity primary key and read-only, which matches
		''' Insert: it omits UserId from its column list and lets the database generate the value.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="UserId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=True, _
		IsAutoIncrement:=True, _
		DataTypeName:=Nothing, _
		DataType:=GetType(Integer), _
		IsPrimaryKey:=True, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=True, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(SqlInt32), _
		CoreDbType:="int" _
		)> _
		Public Overridable Property UserId() As Integer?
			Get
				Return _UserId
			End Get
			Set(ByVal Value As Integer?)
				_UserId = Value
			End Set
		End Property
		
		Private _UserName As String
		
		''' <summary>
		''' The attribute declares a 200-character column that disallows NULL. When this property is
		''' Nothing, Insert sends DBNull and the database applies that rule.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		ColumnDescription:="", _
		ColumnName:="UserName", _
		ColumnOrdinal:=0, _
		ColumnSize:=200, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(String), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(SqlString), _
		CoreDbType:="varchar" _
		)> _
		Public Overridable Property UserName() As String
			Get
				Return _UserName
			End Get
			Set(ByVal Value As String)
				_UserName = Value
			End Set
		End Property
		
		Private _LoginId As String
		
		''' <summary>
		''' Declared as a 50-character column that allows NULL, with IsUnique set to False in the
		''' attribute.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		ColumnDescription:="", _
		ColumnName:="LoginId", _
		ColumnOrdinal:=0, _
		ColumnSize:=50, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(String), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(SqlString), _
		CoreDbType:="varchar" _
		)> _
		Public Overridable Property LoginId() As String
			Get
				Return _LoginId
			End Get
			Set(ByVal Value As String)
				_LoginId = Value
			End Set
		End Property
		
		Private _Password As String
		
		''' <summary>
		''' Declared as a 50-character column that disallows NULL; sh_UserDalc passes the string to
		''' the database exactly as held here.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		ColumnDescription:="", _
		ColumnName:="Password", _
		ColumnOrdinal:=0, _
		ColumnSize:=50, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(String), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(SqlString), _
		CoreDbType:="varchar" _
		)> _
		Public Overridable Property Password() As String
			Get
				Return _Password
			End Get
			Set(ByVal Value As String)
				_Password = Value
			End Set
		End Property
		
		Private _StartDate As Date?
		
		''' <summary>
		''' Date? rather than Date so that Nothing can mean not set. In Update, Date.MinValue
		''' instead means store NULL.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="StartDate", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(Date), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(SqlDateTime), _
		CoreDbType:="datetime" _
		)> _
		Public Overridable Property StartDate() As Date?
			Get
				Return _StartDate
			End Get
			Set(ByVal Value As Date?)
				_StartDate = Value
			End Set
		End Property
		
		Private _IsActive As Boolean?
		
		''' <summary>
		''' A bit column that allows NULL, so False and Nothing differ: Update writes False but
		''' skips the column for Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Boolean, _
		ColumnDescription:="", _
		ColumnName:="IsActive", _
		ColumnOrdinal:=0, _
		ColumnSize:=1, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(Boolean), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(SqlBoolean), _
		CoreDbType:="bit" _
		)> _
		Public Overridable Property IsActive() As Boolean?
			Get
				Return _IsActive
			End Get
			Set(ByVal Value As Boolean?)
				_IsActive = Value
			End Set
		End Property
		
		Private _Level As Integer?
		
		''' <summary>
		''' Update treats Integer.MinValue as a request to store NULL, so that value cannot be saved
		''' as a real level through Update.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="Level", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(Integer), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(SqlInt32), _
		CoreDbType:="int" _
		)> _
		Public Overridable Property Level() As Integer?
			Get
				Return _Level
			End Get
			Set(ByVal Value As Integer?)
				_Level = Value
			End Set
		End Property
		
		#End Region

	End Class

End Namespace
