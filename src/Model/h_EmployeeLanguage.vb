' Holds one row that links an employee to a language, with the two foreign keys plus created and
' last-modified audit values. Each property is a plain pass-through to a private Nullable field
' and carries an AdDbColumnInfoAttribute describing its database column, so column metadata lives
' beside the value rather than in separate mapping code here. Nullable types let an unset field
' read as Nothing instead of zero.
Imports System
Imports System.Data
Namespace Model
Public Class h_EmployeeLanguage
		
		#Region "Constructors"
		''' <summary>
		''' Leaves every field at Nothing, so callers fill the object property by property.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Assigns each argument straight to its backing field with no checks. Five parameters
		''' share the type Integer?, so swapping employeeid and languageid still compiles and
		''' silently stores the wrong link.
		''' </summary>
		Public Sub New(ByVal employeelanguageid As System.Nullable(Of Integer), ByVal employeeid As System.Nullable(Of Integer), ByVal languageid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			Me._EmployeeLanguageId=employeelanguageid
			Me._EmployeeId=employeeid
			Me._LanguageId=languageid
			Me._CreatedBy=createdby
			Me._CreatedOn=createdon
			Me._LastModifiedBy=lastmodifiedby
			Me._LastModifiedOn=lastmodifiedon
		End Sub
		#End Region

		''' <summary>
		''' Marks the key as an identity, auto-increment, read-only primary key that the column
		''' forbids to be null. The property is still Nullable, so an object built with the empty
		''' constructor reports Nothing here. Every attribute in this class gives ColumnOrdinal 0,
		''' so the ordinal does not tell the columns apart.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeLanguageId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property [EmployeeLanguageId]() As System.Nullable(Of Integer)
			Get
				' Nullable(Of Integer) is a structure, so the caller receives a copy and cannot
				' change the field through it.
				Dim returnValue As System.Nullable(Of Integer)
				returnValue = Me._EmployeeLanguageId
				Return returnValue
			End Get
			Set
				' Accepts any value, including Nothing, even though the attribute says the column
				' disallows null.
				Me._EmployeeLanguageId = value
			End Set
		End Property
		Private _EmployeeLanguageId As System.Nullable(Of Integer)

		''' <summary>
		''' Foreign key to EmployeeId in h_Employee, declared not null and writable, unlike the
		''' read-only key above.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property [EmployeeId]() As System.Nullable(Of Integer)
			Get
				Dim returnValue As System.Nullable(Of Integer)
				returnValue = Me._EmployeeId
				Return returnValue
			End Get
			Set
				' Stores the value without checking that the employee exists.
				Me._EmployeeId = value
			End Set
		End Property
		Private _EmployeeId As System.Nullable(Of Integer)

		''' <summary>
		''' Foreign key to LanguageId in g_Language, declared not null. Together with EmployeeId it
		''' forms the link this row represents.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LanguageId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LanguageId", FkTableName:="g_Language", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property [LanguageId]() As System.Nullable(Of Integer)
			Get
				Dim returnValue As System.Nullable(Of Integer)
				returnValue = Me._LanguageId
				Return returnValue
			End Get
			Set
				' Stores the value without checking that the language exists.
				Me._LanguageId = value
			End Set
		End Property
		Private _LanguageId As System.Nullable(Of Integer)

		''' <summary>
		''' Audit column that allows null, holding an integer identifier of whoever created the row.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property [CreatedBy]() As System.Nullable(Of Integer)
			Get
				Dim returnValue As System.Nullable(Of Integer)
				returnValue = Me._CreatedBy
				Return returnValue
			End Get
			Set
				Me._CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Integer)

		''' <summary>
		''' The attribute records that the column has a default, but this property never applies it.
		''' A new object reports Nothing until something assigns a value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property [CreatedOn]() As System.Nullable(Of DateTime)
			Get
				Dim returnValue As System.Nullable(Of DateTime)
				returnValue = Me._CreatedOn
				Return returnValue
			End Get
			Set
				' Any DateTime or Nothing is stored as given, with no range check against the
				' datetime column.
				Me._CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' Nullable audit column for the identifier of whoever last changed the row. The same
		''' writer could fill it alongside LastModifiedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property [LastModifiedBy]() As System.Nullable(Of Integer)
			Get
				Dim returnValue As System.Nullable(Of Integer)
				returnValue = Me._LastModifiedBy
				Return returnValue
			End Get
			Set
				Me._LastModifiedBy = value
			End Set
		End Property
		Private _LastModifiedBy As System.Nullable(Of Integer)

		''' <summary>
		''' Unlike CreatedOn, this column declares no default, so it stays Nothing unless a caller
		''' sets it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property [LastModifiedOn]() As System.Nullable(Of DateTime)
			Get
				Dim returnValue As System.Nullable(Of DateTime)
				returnValue = Me._LastModifiedOn
				Return returnValue
			End Get
			Set
				' Stores the value as given. Nothing keeps it in step with LastModifiedBy.
				Me._LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Backing field for LastModifiedOn. Like every field here, it is reachable only through
		''' its property or the full constructor.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of DateTime)

End Class
End Namespace
