' Holds one row's values for the table described by the AdDbColumnInfo attributes, with each
' column kept in a nullable backing field behind an Overridable property. A caller can build an
' empty instance and set properties one by one, or pass all eight values to the full constructor.
' Every column attribute gives the column's name, database type, size, nullability and key flags,
' so code that reads those attributes can map the properties to columns. No property checks,
' converts or defaults its value, and each instance keeps only its own fields.
Option Strict Off
Option Explicit On

Namespace Model
	Public Class k_LockerReturn

#Region " Constructors "  
		''' <summary>
		''' Leaves every field as Nothing, so each property reports HasValue = False until it is
		''' set. Nothing here marks a column as required.
		''' </summary>
		Public Sub New()
		End Sub 
		
		''' <summary>
		''' Takes one argument per column, in the same order as the properties are declared. Any
		''' argument can be Nothing.
		''' </summary>
		Public Sub New(ByVal lockerreturnid As Nullable(Of Integer), _
		ByVal lockerreturndate As Nullable(Of DateTime), _
		ByVal lockerissueid As Nullable(Of Integer), _
		ByVal lockerentryid As Nullable(Of Integer), _
		ByVal createdby As Nullable(Of Integer), _
		ByVal createdon As Nullable(Of DateTime), _
		ByVal lastmodifyby As Nullable(Of Integer), _
		ByVal lastmodifiedon As Nullable(Of DateTime))
			' Writes the backing fields directly rather than going through the properties, so a
			' subclass that overrides a setter does not see these initial values pass through it.
			Me._LockerReturnId = lockerreturnid
			Me._LockerReturnDate = lockerreturndate
			Me._LockerIssueId = lockerissueid
			Me._LockerEntryId = lockerentryid
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifyBy = lastmodifyby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

#End Region 
 
#Region " Properties "
		
		''' <summary>
		''' Backing field for the column whose attribute marks it as primary key, identity and
		''' auto-increment. A new instance leaves it Nothing until a value is assigned.
		''' </summary>
		Private _LockerReturnId As Nullable(Of Integer)
		''' <summary>
		''' The attribute sets AllowDbNull:=False and IsReadOnly:=True, but the property below still
		''' has a public setter. Any read-only handling belongs to code that reads this metadata,
		''' not to this class.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LockerReturnId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LockerReturnId() As Nullable(Of Integer)
			Get
				Return Me._LockerReturnId
			End Get
			Set(ByVal value As Nullable(Of Integer))
		        ' Stores any value, including Nothing, without comparing it to the key metadata
		        ' above.
		        Me._LockerReturnId = value
			End Set
		End Property

		Private _LockerReturnDate As Nullable(Of DateTime)
		''' <summary>
		''' DbType.DateTime with ColumnSize 8 and a SqlDateTime provider type. A DateTime assigned
		''' here is kept at full .NET precision in memory until some other code writes it to the
		''' column.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LockerReturnDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LockerReturnDate() As Nullable(Of DateTime)
			Get
				Return Me._LockerReturnDate
			End Get
			Set(ByVal value As Nullable(Of DateTime))
		        Me._LockerReturnDate = value
			End Set
		End Property

		Private _LockerIssueId As Nullable(Of Integer)
		''' <summary>
		''' This is the only attribute that sets IsForeignKey:=True, pointing at column
		''' LockerIssueId in table k_LockerIssue. The class does not check that the referenced row
		''' exists.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LockerIssueId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LockerIssueId", FkTableName:="k_LockerIssue", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LockerIssueId() As Nullable(Of Integer)
			Get
				Return Me._LockerIssueId
			End Get
			Set(ByVal value As Nullable(Of Integer))
		        Me._LockerIssueId = value
			End Set
		End Property

		Private _LockerEntryId As Nullable(Of Integer)
		''' <summary>
		''' Unlike the issue id above, this attribute sets IsForeignKey:=False and gives no
		''' FkTableName. Code that reads the metadata will therefore find no link from this property
		''' to another table.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LockerEntryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LockerEntryId() As Nullable(Of Integer)
			Get
				Return Me._LockerEntryId
			End Get
			Set(ByVal value As Nullable(Of Integer))
		        Me._LockerEntryId = value
			End Set
		End Property

		Private _CreatedBy As Nullable(Of Integer)
		''' <summary>
		''' Like the other audit-style columns below it, this one allows nulls and has no default
		''' value. Nothing sets it automatically, so it stays Nothing unless a caller or the
		''' constructor supplies it.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
		        Me._CreatedBy = value
			End Set
		End Property

		Private _CreatedOn As Nullable(Of DateTime)
		''' <summary>
		''' The attribute records no default value. A new instance keeps Nothing here until it is
		''' set explicitly.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
		        Me._CreatedOn = value
			End Set
		End Property

		Private _LastModifyBy As Nullable(Of Integer)
		''' <summary>
		''' Nullable int column with the same metadata shape as CreatedBy. Its setter stores
		''' whatever it is given.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifyBy() As Nullable(Of Integer)
			Get
				Return Me._LastModifyBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
		        Me._LastModifyBy = value
			End Set
		End Property

		Private _LastModifiedOn As Nullable(Of DateTime)
		''' <summary>
		''' Nothing updates this field when other properties change. It changes only when this
		''' setter or the full constructor assigns it.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
		        Me._LastModifiedOn = value
			End Set
		End Property

#End Region

	End Class
End Namespace
