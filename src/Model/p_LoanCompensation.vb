' Holds one row of loan-to-compensation data as nullable in-memory fields, with no behaviour
' beyond storing and returning values. Each public property wraps one private field and carries an
' AdDbColumnInfoAttribute describing a database column: its name, DbType, size, nullability, and
' key or foreign-key role. Values enter through the nine-argument constructor or through the
' property setters. Nothing here validates, converts or persists data, so the attribute metadata
' is enforced only by whatever code reads it.
Imports System
Imports System.Data


Namespace Model
    
    ''' <summary>
    ''' Every property is Overridable, so a subclass can intercept gets and sets, and the
    ''' constructor writes the backing fields directly without going through any override.
    ''' </summary>
    Public Class p_LoanCompensation
		''' <summary>
		''' Leaves every field Nothing, including the ones whose column metadata says AllowDbNull
		''' False; callers must fill those in before the object is treated as a complete row.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Copies each argument straight into its backing field, so a Nothing argument leaves that
		''' field without a value. Six parameters share the type Nullable(Of Int32), so the compiler
		''' will not catch arguments passed in the wrong order. For example, swapping loantypeid and
		''' compensationtypeid compiles cleanly and silently stores each id in the other column.
		''' </summary>
		Public Sub New(ByVal loancompensationid As System.Nullable(Of Int32) _
					, ByVal loantypeid As System.Nullable(Of Int32) _
					, ByVal compensationtypeid As System.Nullable(Of Int32) _
					, ByVal remarks As String _
					, ByVal status As System.Nullable(Of Int32) _
					, ByVal createdby As System.Nullable(Of Int32) _
					, ByVal createdon As System.Nullable(Of DateTime) _
					, ByVal lastmodifiedby As System.Nullable(Of Int32) _
					, ByVal lastmodifiedon As System.Nullable(Of DateTime) )
		
			' Fields are assigned rather than properties, so setter overrides in a derived class
			' are bypassed during construction.
			_LoanCompensationId = loancompensationid
			_LoanTypeId = loantypeid
			_CompensationTypeId = compensationtypeid
			_Remarks = remarks
			_Status = status
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
			
		End Sub

        
		''' <summary>
		''' The metadata marks this column as primary key, identity, auto-increment and read-only.
		''' The property itself still has a public setter, so any read-only rule depends on code
		''' that reads this attribute.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32 _
					, ColumnDescription:="" _
					, ColumnName:="LoanCompensationId" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=4 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=False _
					, IsIdentity:=True _
					, IsAutoIncrement:=True _
					, DataTypeName:=Nothing _
					, DataType:=GetType(Int32) _
					, IsPrimaryKey:=True _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=True _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=10 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32) _
					, CoreDbType:="int") _
		> _
        Public Overridable Property LoanCompensationId() As System.Nullable(Of Int32)
            Get
                Return _LoanCompensationId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _LoanCompensationId = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing for a new instance, even though the column metadata disallows nulls,
        ''' so a missing identity value shows up here as HasValue False.
        ''' </summary>
        Private _LoanCompensationId As System.Nullable(Of Int32)

		''' <summary>
		''' Declared as a foreign key referencing LoanTypeId in p_LoanType. This class holds only
		''' the id and does not check that a matching row exists.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32 _
					, ColumnDescription:="" _
					, ColumnName:="LoanTypeId" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=4 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=False _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(Int32) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=True _
					, FkColumnName:="LoanTypeId" _
					, FkTableName:="p_LoanType" _
					, NumericPrecision:=10 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32) _
					, CoreDbType:="int") _
		> _
		Public Overridable Property LoanTypeId() As System.Nullable(Of Int32)
			Get
				Return _LoanTypeId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				' Stores any integer or Nothing without range checks, even though AllowDbNull is
				' False for this column.
				_LoanTypeId = value
			End Set
		End Property
		Private _LoanTypeId As System.Nullable(Of Int32)

		''' <summary>
		''' Declared as a foreign key referencing CompensationTypeId in p_CompensationType. As with
		''' LoanTypeId, the column is marked non-nullable, but the field accepts Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32 _
					, ColumnDescription:="" _
					, ColumnName:="CompensationTypeId" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=4 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=False _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(Int32) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=True _
					, FkColumnName:="CompensationTypeId" _
					, FkTableName:="p_CompensationType" _
					, NumericPrecision:=10 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32) _
					, CoreDbType:="int") _
		> _
		Public Overridable Property CompensationTypeId() As System.Nullable(Of Int32)
			Get
				Return _CompensationTypeId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_CompensationTypeId = value
			End Set
		End Property
		Private _CompensationTypeId As System.Nullable(Of Int32)

		''' <summary>
		''' Remarks is the only text column here: varchar with a ColumnSize of 255 and nulls
		''' allowed. The setter does not trim or truncate, so a longer string is kept in full in
		''' memory.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.String _
					, ColumnDescription:="" _
					, ColumnName:="Remarks" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=255 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=True _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(String) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=255 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString) _
					, CoreDbType:="varchar") _
		> _
		Public Overridable Property Remarks() As String
			Get
				Return _Remarks
			End Get
			Set(ByVal value As String)
				' Nothing and an empty string are stored as different values, so code that writes
				' this field out sees whichever one the caller supplied.
				_Remarks = value
			End Set
		End Property
		Private _Remarks As String

		''' <summary>
		''' Status is an integer marked non-nullable. The meaning of its values is not defined in
		''' this class, and the setter accepts any Int32 or Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32 _
					, ColumnDescription:="" _
					, ColumnName:="Status" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=4 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=False _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(Int32) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=10 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32) _
					, CoreDbType:="int") _
		> _
		Public Overridable Property Status() As System.Nullable(Of Int32)
			Get
				Return _Status
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_Status = value
			End Set
		End Property
		Private _Status As System.Nullable(Of Int32)

		''' <summary>
		''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow nulls in the metadata.
		''' No code in this class fills them automatically, so their values come only from the
		''' constructor or the setters.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32 _
					, ColumnDescription:="" _
					, ColumnName:="CreatedBy" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=4 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=True _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(Int32) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=10 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32) _
					, CoreDbType:="int") _
		> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Int32)

		''' <summary>
		''' CreatedOn is the only column in this class whose metadata sets HasDefaultValue True.
		''' Leaving the field as Nothing therefore lets the column's default value apply, if the
		''' persisting code omits null values.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.DateTime _
					, ColumnDescription:="" _
					, ColumnName:="CreatedOn" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=8 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=True _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(DateTime) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=True _
					, DefaultValue:=0 _
					, IsReadOnly:=False _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=23 _
					, NumericScale:=3 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime) _
					, CoreDbType:="datetime") _
		> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' Stores the DateTime unchanged, including its Kind and any precision finer than
				' the datetime column can hold.
				_CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' Paired with LastModifiedOn. Changing other properties does not update either field, so
		''' the caller must set both together when a record is modified.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.Int32 _
					, ColumnDescription:="" _
					, ColumnName:="LastModifiedBy" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=4 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=True _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(Int32) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=10 _
					, NumericScale:=255 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32) _
					, CoreDbType:="int") _
		> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property
		Private _LastModifiedBy As System.Nullable(Of Int32)

		''' <summary>
		''' Same datetime metadata as CreatedOn (size 8, precision 23, scale 3), but with no
		''' declared default value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:= System.Data.DbType.DateTime _
					, ColumnDescription:="" _
					, ColumnName:="LastModifiedOn" _
					, ColumnOrdinal:=0 _
					, ColumnSize:=8 _
					, IsUnique:=False _
					, IsKey:=False _
					, AllowDbNull:=True _
					, IsIdentity:=False _
					, IsAutoIncrement:=False _
					, DataTypeName:=Nothing _
					, DataType:=GetType(DateTime) _
					, IsPrimaryKey:=False _
					, HasDefaultValue:=False _
					, DefaultValue:=Nothing _
					, IsReadOnly:=False _
					, IsForeignKey:=False _
					, FkColumnName:=Nothing _
					, FkTableName:=Nothing _
					, NumericPrecision:=23 _
					, NumericScale:=3 _
					, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime) _
					, CoreDbType:="datetime") _
		> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Last backing field. Together with the eight above it, it matches the constructor's
		''' parameters one for one and in the same order.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of DateTime)

    End Class
End Namespace
