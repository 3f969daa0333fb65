' Holds one record of an item transaction as a plain data object. Each value lives in a private
' backing field and is exposed through an Overridable property whose AdDbColumnInfoAttribute
' describes a table column: its name, database type, size, nullability, and key or foreign-key
' link. Getters and setters only read and write their field, so a value comes back exactly as it
' was assigned, and nothing in this class reads the attributes or enforces their flags. Objects
' are built either empty through the parameterless constructor or fully through the
' fifteen-argument constructor.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Namespace Model
	''' <summary>
	''' Every property is Overridable, so a derived class can replace how any single value is read
	''' or written. Code that accesses the object through these properties goes through any such
	''' override.
	''' </summary>
	Public Class l_ItemTransaction
		''' <summary>
		''' This field is Nullable, so an object can exist with no id at all. The attribute marks
		''' the column as the primary key, an identity, auto-incrementing and read-only, but the
		''' setter below accepts any value the caller gives.
		''' </summary>
		Dim _ItemTransactionId As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal,ColumnDescription := "",ColumnName := "ItemTransactionId",ColumnOrdinal := 0,ColumnSize := 17,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := true,IsAutoIncrement := true,DataTypeName := Nothing,DataType := GetType(Decimal),IsPrimaryKey := true,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := true,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 18,NumericScale := 0,ProviderSpecificDataType := GetType(SqlTypes.SqlDecimal),CoreDbType := "numeric")> _
		Public Overridable Property ItemTransactionId() As Nullable(Of Decimal)
			Get
				Return _ItemTransactionId
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_ItemTransactionId = value
			End Set
		End Property

		''' <summary>
		''' This field may hold Nothing in memory even though its attribute says the column
		''' disallows nulls. The attribute links it to EmployeeId in h_Employee, and it is an Int32,
		''' while the other key fields in this class are Decimal.
		''' </summary>
		Dim _EmployeeId As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "EmployeeId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Int32),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := true,FkColumnName := "EmployeeId",FkTableName := "h_Employee",NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property EmployeeId() As Nullable(Of Int32)
			Get
				Return _EmployeeId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_EmployeeId = value
			End Set
		End Property

		''' <summary>
		''' This is a reference-typed String, so it starts as Nothing rather than an empty string.
		''' The attribute gives a varchar size of 255, but no length check happens here, so a longer
		''' string is stored unchanged.
		''' </summary>
		Dim _Description As String
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String,ColumnDescription := "",ColumnName := "Description",ColumnOrdinal := 0,ColumnSize := 255,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(String),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 255,NumericScale := 255,ProviderSpecificDataType := GetType(SqlTypes.SqlString),CoreDbType := "varchar")> _
		Public Overridable Property Description() As String
			Get
				Return _Description
			End Get
			Set(ByVal value As String)
				_Description = value
			End Set
		End Property

		''' <summary>
		''' The attribute links this field to UserId in a_User. The spellings differ only in letter
		''' case: this column is named "UserID" and the foreign column "UserId".
		''' </summary>
		Dim _UserID As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal,ColumnDescription := "",ColumnName := "UserID",ColumnOrdinal := 0,ColumnSize := 17,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Decimal),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := true,FkColumnName := "UserId",FkTableName := "a_User",NumericPrecision := 18,NumericScale := 0,ProviderSpecificDataType := GetType(SqlTypes.SqlDecimal),CoreDbType := "numeric")> _
		Public Overridable Property UserID() As Nullable(Of Decimal)
			Get
				Return _UserID
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_UserID = value
			End Set
		End Property

		''' <summary>
		''' The attribute links this field to ItemId in l_Item, as a numeric(18,0) key carried in a
		''' nullable Decimal.
		''' </summary>
		Dim _ItemID As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal,ColumnDescription := "",ColumnName := "ItemID",ColumnOrdinal := 0,ColumnSize := 17,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Decimal),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := true,FkColumnName := "ItemId",FkTableName := "l_Item",NumericPrecision := 18,NumericScale := 0,ProviderSpecificDataType := GetType(SqlTypes.SqlDecimal),CoreDbType := "numeric")> _
		Public Overridable Property ItemID() As Nullable(Of Decimal)
			Get
				Return _ItemID
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_ItemID = value
			End Set
		End Property

		''' <summary>
		''' This holds a datetime column with NumericScale 3, meaning three fractional-second
		''' digits. A .NET DateTime carries finer ticks than that, so fractions below a millisecond
		''' are not preserved by the column.
		''' </summary>
		Dim _DateOfIssues As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "DateOfIssues",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property DateOfIssues() As Nullable(Of DateTime)
			Get
				Return _DateOfIssues
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_DateOfIssues = value
			End Set
		End Property

		''' <summary>
		''' The attribute declares numeric(9,0): whole numbers of at most nine digits, up to
		''' 999,999,999. A .NET Decimal allows fractions and larger values, and neither is checked
		''' here. For example, 14.5 stays 14.5 in this object.
		''' </summary>
		Dim _IssuesForNoOfDays As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal,ColumnDescription := "",ColumnName := "IssuesForNoOfDays",ColumnOrdinal := 0,ColumnSize := 17,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Decimal),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 9,NumericScale := 0,ProviderSpecificDataType := GetType(SqlTypes.SqlDecimal),CoreDbType := "numeric")> _
		Public Overridable Property IssuesForNoOfDays() As Nullable(Of Decimal)
			Get
				Return _IssuesForNoOfDays
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_IssuesForNoOfDays = value
			End Set
		End Property

		''' <summary>
		''' This attribute is flagged IsReadOnly, yet the property has a public setter. Nothing in
		''' this class derives this value from DateOfIssues and IssuesForNoOfDays; it holds only
		''' what a caller or the constructor assigns.
		''' </summary>
		Dim _ReturnDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "ReturnDate",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := true,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property ReturnDate() As Nullable(Of DateTime)
			Get
				Return _ReturnDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_ReturnDate = value
			End Set
		End Property

		''' <summary>
		''' Like the other dates here, this is Nothing until set. No ordering against DateOfIssues
		''' or ReturnDate is checked.
		''' </summary>
		Dim _RenewalDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "RenewalDate",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property RenewalDate() As Nullable(Of DateTime)
			Get
				Return _RenewalDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_RenewalDate = value
			End Set
		End Property

		''' <summary>
		''' This field stays Nothing until a value is assigned. A DateTime with HasValue True is the
		''' only way this object carries this date.
		''' </summary>
		Dim _ActualReturnDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "ActualReturnDate",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property ActualReturnDate() As Nullable(Of DateTime)
			Get
				Return _ActualReturnDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_ActualReturnDate = value
			End Set
		End Property

		''' <summary>
		''' Despite its name, this field is typed as a nullable DateTime, not a count of days. Any
		''' extension is therefore held as a point in time.
		''' </summary>
		Dim _ExtensionGiven As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "ExtensionGiven",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property ExtensionGiven() As Nullable(Of DateTime)
			Get
				Return _ExtensionGiven
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_ExtensionGiven = value
			End Set
		End Property

		''' <summary>
		''' The audit fields from here on are plain values with HasDefaultValue False. Nothing in
		''' this class fills them in automatically on creation or change.
		''' </summary>
		Dim _CreatedBy As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "CreatedBy",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Int32),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' This field is set only through its property or the full constructor. No timestamp is
		''' taken here.
		''' </summary>
		Dim _CreatedOn As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "CreatedOn",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' Like CreatedBy, this is an Int32 user reference. The attribute declares no foreign key
		''' for it.
		''' </summary>
		Dim _LastModifyBy As Nullable(Of Int32)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "LastModifyBy",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Int32),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 10,NumericScale := 255,ProviderSpecificDataType := GetType(SqlTypes.SqlInt32),CoreDbType := "int")> _
		Public Overridable Property LastModifyBy() As Nullable(Of Int32)
			Get
				Return _LastModifyBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LastModifyBy = value
			End Set
		End Property

		''' <summary>
		''' This field has no link to LastModifyBy in code. Keeping the two consistent is up to
		''' whoever sets them.
		''' </summary>
		Dim _LastModifiedOn As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "LastModifiedOn",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := true,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(DateTime),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision := 23,NumericScale := 3,ProviderSpecificDataType := GetType(SqlTypes.SqlDateTime),CoreDbType := "datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

		''' <summary>
		''' This constructor leaves every field at its default: Nothing for Description, and
		''' HasValue False for each Nullable field.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Parameters are positional and follow the property order. Many share a type, so swapping
		''' two of them compiles silently; for example, passing renewaldate before returndate stores
		''' each date in the other's field.
		''' </summary>
		Public Sub New(ByVal itemtransactionid As Nullable(Of Decimal), ByVal employeeid As Nullable(Of Int32), ByVal description As String, ByVal userid As Nullable(Of Decimal), ByVal itemid As Nullable(Of Decimal), ByVal dateofissues As Nullable(Of DateTime), ByVal issuesfornoofdays As Nullable(Of Decimal), ByVal returndate As Nullable(Of DateTime), ByVal renewaldate As Nullable(Of DateTime), ByVal actualreturndate As Nullable(Of DateTime), ByVal extensiongiven As Nullable(Of DateTime), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
			' Fields are assigned directly, not through the properties. Any setter override in a
			' derived class is therefore skipped during construction.
			_ItemTransactionId = itemtransactionid
			_EmployeeId = employeeid
			_Description = description
			_UserID = userid
			_ItemID = itemid
			_DateOfIssues = dateofissues
			_IssuesForNoOfDays = issuesfornoofdays
			_ReturnDate = returndate
			_RenewalDate = renewaldate
			_ActualReturnDate = actualreturndate
			_ExtensionGiven = extensiongiven
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifyBy = lastmodifyby
			_LastModifiedOn = lastmodifiedon
		End Sub

	End Class

End Namespace
