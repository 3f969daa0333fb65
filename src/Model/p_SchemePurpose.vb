' Holds one row of the link between a scheme and a loan purpose as a plain in-memory object. Nine
' private fields are filled either by the full constructor or one property at a time, and each
' property only reads or writes its own field. Every property carries an AdDbColumnInfo attribute
' that records the column name, database type, size, nullability and key or foreign-key details of
' the matching column, so the class carries both the values and a description of where each one
' belongs. No member validates, converts or defaults anything, so any rule about required values
' rests with the code that fills the object.
Imports AdDataAccessComponent
Namespace Model
	''' <summary>
	''' Every property is Overridable, so a derived class can replace any getter or setter; the
	''' constructor writes the fields directly, so an overridden setter is not run when the object
	''' is built through it.
	''' </summary>
	Public Class p_SchemePurpose
		#Region "Member Variables"
		''' <summary>
		''' Integer? rather than Integer lets an unsaved row carry Nothing as its key; the attribute
		''' on the property marks this column as an identity, auto-increment, read-only primary key.
		''' </summary>
		Private _SchemePurposeId As Integer?
		''' <summary>
		''' The attribute marks this as a not-null foreign key to SchemeId in p_Scheme, yet the
		''' field is nullable and stays Nothing until something assigns it.
		''' </summary>
		Private _SchemeId As Integer?
		''' <summary>
		''' Foreign key to LoanPurposeId in p_LoanPurpose per its attribute; like SchemeId it is not
		''' null in the column description but may be Nothing here.
		''' </summary>
		Private _LoanPurposeId As Integer?
		''' <summary>
		''' Described as a nullable varchar of size 255; nothing in this class trims or rejects a
		''' longer string.
		''' </summary>
		Private _Remarks As String
		''' <summary>
		''' Described as a not-null int column, but no default is supplied here, so a new object
		''' holds Nothing until a caller sets it.
		''' </summary>
		Private _Status As Integer?
		Private _CreatedBy As Integer?
		''' <summary>
		''' Only this date's attribute sets HasDefaultValue to true; LastModifiedOn's does not.
		''' </summary>
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?

		#End Region
		#Region "Constructors"
		''' <summary>
		''' Leaves all nine fields at Nothing, for callers that set properties one by one.
		''' </summary>
		Public Sub New()

		End Sub
		''' <summary>
		''' Parameters follow the field order, and seven of them are Integer? or DateTime?, so
		''' passing schemeid and loanpurposeid in swapped positions still compiles and silently
		''' stores each in the other field.
		''' </summary>
		Public Sub New(schemepurposeid As Integer?, schemeid As Integer?, loanpurposeid As Integer?, remarks As String, status As Integer?, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
			Me._SchemePurposeId = schemepurposeid
			Me._SchemeId = schemeid
			Me._LoanPurposeId = loanpurposeid
			Me._Remarks = remarks
			Me._Status = status
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon

		End Sub
		#End Region
		#Region "Public Properties"
		'''<summary>
		'''ColumnSize: 4
		'''Default Value: 
		'''Nullable: False
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "SchemePurposeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := true, IsAutoIncrement := true, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := true, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := true, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, CoreDbType := "int", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property SchemePurposeId() As Integer?
			Get
				' Returns the stored value unchanged, which is Nothing when neither the
				' constructor nor the setter has assigned it.
				Return _SchemePurposeId
			End Get
			Set(value As Integer?)
				' Accepts any value, including Nothing or zero, even though the attribute
				' describes the column as read-only.
				_SchemePurposeId = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 4
		'''Default Value: 
		'''Nullable: False
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "SchemeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "SchemeId", FkTableName := "p_Scheme", NumericPrecision := 10, NumericScale := 255, CoreDbType := "int", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property SchemeId() As Integer?
			Get
				' Read with no lookup against p_Scheme; a value here is not checked to exist
				' there.
				Return _SchemeId
			End Get
			Set(value As Integer?)
				_SchemeId = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 4
		'''Default Value: 
		'''Nullable: False
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "LoanPurposeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "LoanPurposeId", FkTableName := "p_LoanPurpose", NumericPrecision := 10, NumericScale := 255, CoreDbType := "int", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property LoanPurposeId() As Integer?
			Get
				' Returns the raw id; no check against p_LoanPurpose takes place.
				Return _LoanPurposeId
			End Get
			Set(value As Integer?)
				_LoanPurposeId = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 255
		'''Default Value: 
		'''Nullable: True
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.String, ColumnDescription := "", ColumnName := "Remarks", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, CoreDbType := "varchar", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString))> _
		Public Overridable Property Remarks() As String
			Get
				' Nothing here stands for a NULL remark, which the column description allows.
				Return _Remarks
			End Get
			Set(value As String)
				_Remarks = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 4
		'''Default Value: 
		'''Nullable: False
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "Status", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, CoreDbType := "int", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property Status() As Integer?
			Get
				' Any integer is accepted and returned as is; no set of permitted status values is
				' enforced here.
				Return _Status
			End Get
			Set(value As Integer?)
				_Status = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 4
		'''Default Value: 
		'''Nullable: True
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, CoreDbType := "int", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property CreatedBy() As Integer?
			Get
				' Nullable both here and in the column description, so Nothing is a valid stored
				' state.
				Return _CreatedBy
			End Get
			Set(value As Integer?)
				_CreatedBy = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 8
		'''Default Value: 
		'''Nullable: True
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := false, HasDefaultValue := true, DefaultValue := 0, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, CoreDbType := "datetime", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime))> _
		Public Overridable Property CreatedOn() As DateTime?
			Get
				' Returned exactly as set; no time zone or kind conversion is applied.
				Return _CreatedOn
			End Get
			Set(value As DateTime?)
				_CreatedOn = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 4
		'''Default Value: 
		'''Nullable: True
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, CoreDbType := "int", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32))> _
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				' Nullable in the column description, so a row never modified can leave this at
				' Nothing.
				Return _LastModifiedBy
			End Get
			Set(value As Integer?)
				_LastModifiedBy = value
			End Set
		End Property
		'''<summary>
		'''ColumnSize: 8
		'''Default Value: 
		'''Nullable: True
		'''</summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, CoreDbType := "datetime", ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime))> _
		Public Overridable Property LastModifiedOn() As DateTime?
			Get
				' Returns the last assigned date or Nothing; no setter updates it automatically
				' when other properties change.
				Return _LastModifiedOn
			End Get
			Set(value As DateTime?)
				_LastModifiedOn = value
			End Set
		End Property
		#End Region
	End Class
End Namespace
