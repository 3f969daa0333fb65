' Holds one row of an honour or award history record as a plain data object with nine nullable or
' string values, each kept in its own private field. Each public property only reads or writes its
' field, with no checks or conversion, so any value assigned here is stored unchanged. Each
' property carries an AdDbColumnInfoAttribute that describes its database column: name, type,
' size, nullability, key and foreign-key links. No call order is required, since the class keeps
' no state beyond these fields.
Namespace Model
Public Class h_HonAwardHistory	
				
	#Region "Constructors"
		
		
		
		''' <summary>
		''' Leaves every field at Nothing, so HonAwardHistoryId, the dates and the ids all read back
		''' as empty Nullable values until they are set.
		''' </summary>
		Public Sub New()
		
		End Sub
		
		''' <summary>
		''' Copies each argument straight into its matching field in the order given, so passing
		''' Nothing for any argument leaves that value empty. createdon is taken as a String, unlike
		''' lastmodifiedon, which is a Nullable DateTime.
		''' </summary>
		Public Sub New(ByVal honawardhistoryid As System.Nullable(Of Integer), _
						ByVal employeeid As System.Nullable(Of Integer), _
						ByVal honawarddate As System.Nullable(Of DateTime), _
						ByVal honawardid As System.Nullable(Of Integer), _
						ByVal remarks As String, _
						ByVal createdby As System.Nullable(Of Integer), _
						ByVal createdon As String, _
						ByVal lastmodifiedby As System.Nullable(Of Integer), _
						ByVal lastmodifiedon As System.Nullable(Of DateTime))
			Me._HonAwardHistoryId = honawardhistoryid
			Me._EmployeeId = employeeid
			Me._HonAwardDate = honawarddate
			Me._HonAwardId = honawardid
			Me._Remarks = remarks
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub		
		
	#End Region
		
	#Region "Public Properties"
		
		''' <summary>
		''' Marked as identity, auto-increment, primary key and read-only in its column metadata.
		''' The property itself still has a public setter and does not enforce any of these flags.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="HonAwardHistoryId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		CoreDbType:="int", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=True, _
		IsAutoIncrement:=True, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=True, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=True, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property HonAwardHistoryId As System.Nullable(Of Integer)
			Get
				' Returns Nothing for a record built with the parameterless constructor, because
				' the identity value is not filled in by this class.
				Return Me._HonAwardHistoryId
			End Get		
			Set(ByVal Value As System.Nullable(Of Integer))
				Me._HonAwardHistoryId = Value
			End Set
		End Property
		''' <summary>
		''' Metadata links this id to the EmployeeId column of h_Employee as a foreign key.
		''' AllowDbNull is False, yet the Nullable type lets the object hold Nothing until a value
		''' is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="EmployeeId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		CoreDbType:="int", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=True, _
		FkColumnName:="EmployeeId", _
		FkTableName:="h_Employee", _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property EmployeeId As System.Nullable(Of Integer)
			Get
				Return Me._EmployeeId
			End Get		
			Set(ByVal Value As System.Nullable(Of Integer))
				Me._EmployeeId = Value
			End Set
		End Property
		''' <summary>
		''' Described as a non-null datetime column. The stored value is a Nullable DateTime, so an
		''' unset date reads back as Nothing rather than DateTime.MinValue.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="HonAwardDate", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		CoreDbType:="datetime", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.DateTime), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
		Public Overridable Property HonAwardDate As System.Nullable(Of DateTime)
			Get
				Return Me._HonAwardDate
			End Get		
			Set(ByVal Value As System.Nullable(Of DateTime))
				Me._HonAwardDate = Value
			End Set
		End Property
		''' <summary>
		''' Metadata marks this as a foreign key to the HonAwardId column of h_HonAward. Its value
		''' is not checked against that table here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="HonAwardId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		CoreDbType:="int", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=False, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=True, _
		FkColumnName:="HonAwardId", _
		FkTableName:="h_HonAward", _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property HonAwardId As System.Nullable(Of Integer)
			Get
				Return Me._HonAwardId
			End Get		
			Set(ByVal Value As System.Nullable(Of Integer))
				Me._HonAwardId = Value
			End Set
		End Property
		''' <summary>
		''' Described as a nullable varchar column with a size of 255. The setter accepts a longer
		''' string or Nothing without complaint.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="Remarks", _
		ColumnOrdinal:=0, _
		ColumnSize:=255, _
		CoreDbType:="varchar", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
		Public Overridable Property Remarks As String
			Get
				Return Me._Remarks
			End Get		
			Set(ByVal Value As String)
				Me._Remarks = Value
			End Set
		End Property
		''' <summary>
		''' A nullable int column. Nothing here fills it automatically, so it stays empty unless a
		''' caller sets it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="CreatedBy", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		CoreDbType:="int", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property CreatedBy As System.Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get		
			Set(ByVal Value As System.Nullable(Of Integer))
				Me._CreatedBy = Value
			End Set
		End Property
		''' <summary>
		''' The only property whose metadata declares a default value (HasDefaultValue True), and
		''' the column is char with a size of 10. The value is kept as a plain String, so its length
		''' and format are not checked by this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.String, _
		ColumnDescription:="", _
		ColumnName:="CreatedOn", _
		ColumnOrdinal:=0, _
		ColumnSize:=10, _
		CoreDbType:="char", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.String), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=True, _
		DefaultValue:="etdate(", _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
		Public Overridable Property CreatedOn As String
			Get
				Return Me._CreatedOn
			End Get		
			Set(ByVal Value As String)
				Me._CreatedOn = Value
			End Set
		End Property
		''' <summary>
		''' A nullable int, like CreatedBy. It is not updated by any other member when a property
		''' changes.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="LastModifiedBy", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		CoreDbType:="int", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.Int32), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get		
			Set(ByVal Value As System.Nullable(Of Integer))
				Me._LastModifiedBy = Value
			End Set
		End Property
		''' <summary>
		''' Stored as a Nullable DateTime, unlike CreatedOn, which is a String. Code that compares
		''' the two timestamps has to convert one of them.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, _
		ColumnDescription:="", _
		ColumnName:="LastModifiedOn", _
		ColumnOrdinal:=0, _
		ColumnSize:=8, _
		CoreDbType:="datetime", _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(System.DateTime), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=23, _
		NumericScale:=3, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
		Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get		
			Set(ByVal Value As System.Nullable(Of DateTime))
				Me._LastModifiedOn = Value
			End Set
		End Property
		
#End Region
	#Region "Member Variables"		
		''' <summary>
		''' Backing field for HonAwardHistoryId. It is written only by the full constructor and the
		''' property setter.
		''' </summary>
		Private 				_HonAwardHistoryId as _
		System.Nullable(Of Integer)   	
		Private 				_EmployeeId as _
		System.Nullable(Of Integer)   	
		Private 				_HonAwardDate as _
		System.Nullable(Of DateTime)   	
		Private 				_HonAwardId as _
		System.Nullable(Of Integer)   	
		''' <summary>
		''' Reference-type field, so its default is Nothing rather than an empty string.
		''' </summary>
		Private 				_Remarks as String 			
		Private 				_CreatedBy as _
		System.Nullable(Of Integer)   	
		''' <summary>
		''' Kept as a String to match the CreatedOn property and its char column metadata, not as a
		''' DateTime.
		''' </summary>
		Private 				_CreatedOn as String 			
		Private 				_LastModifiedBy as _
		System.Nullable(Of Integer)   	
		''' <summary>
		''' Backing field for LastModifiedOn. Like the other Nullable fields, it stays Nothing after
		''' the parameterless constructor.
		''' </summary>
		Private 				_LastModifiedOn as _
		System.Nullable(Of DateTime)   	
		#End Region
	End Class
End Namespace
