' Holds one row of a deal schedule: a FromDate–ToDate period with an interest amount, an execution
' flag and date, free-text remarks and audit stamps, tied to a parent tr_DealMMFI row through
' DealMMFIId. Every property reads and writes its private backing field directly, with no
' validation, conversion or derived values. The AdDbColumnInfo attribute on each property records
' the matching column's database type, size, nullability and key or foreign-key links. An instance
' is filled either all at once through the full constructor or property by property after the
' empty one, and no order of calls is required.
Namespace Model
	Public Class tr_FIDealSchedule
		Inherits AdEntity

		''' <summary>
		''' Every field is Nothing until assigned. The schedule id is the identity primary key, so a
		''' new instance keeps it as Nothing until a value is supplied from elsewhere.
		''' </summary>
		Private _FIDealScheduleId As Integer?
		''' <summary>
		''' Points at the parent row; its metadata names tr_DealMMFI.DealMMFIId as the referenced
		''' column.
		''' </summary>
		Private _DealMMFIId As Integer?
		Private _FromDate As DateTime?
		Private _ToDate As DateTime?
		''' <summary>
		''' Backed by a money column, which keeps four decimal places, while the Decimal here can
		''' carry more.
		''' </summary>
		Private _InterestAmount As Decimal?
		''' <summary>
		''' Nullable Boolean, so there are three states: True, False, and Nothing for not recorded.
		''' </summary>
		Private _IsExecuted As Boolean?
		''' <summary>
		''' A reference type, so it needs no nullable wrapper; Nothing and an empty string are
		''' different values here.
		''' </summary>
		Private _Remarks As String
		''' <summary>
		''' The four audit fields are only stored here; no code in this class stamps them
		''' automatically.
		''' </summary>
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?
		''' <summary>
		''' Kept separately from _IsExecuted, and nothing here keeps the two consistent with each
		''' other.
		''' </summary>
		Private _ExecutionDate As DateTime?


		''' <summary>
		''' Leaves every field at Nothing, for callers that set properties one by one.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and several neighbours share a type, such as fromdate/todate,
		''' createdby/lastmodifiedby and createdon/lastmodifiedon, so swapping two of them still
		''' compiles and silently stores the values in the wrong fields.
		''' </summary>
		Public Sub New(fidealscheduleid As Integer?, dealmmfiid As Integer?, fromdate As DateTime?, todate As DateTime?, interestamount As Decimal?, isexecuted As Boolean?, remarks As String, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?, executiondate As DateTime?)
			_FIDealScheduleId = fidealscheduleid
			_DealMMFIId = dealmmfiid
			_FromDate = fromdate
			_ToDate = todate
			_InterestAmount = interestamount
			_IsExecuted = isexecuted
			_Remarks = remarks
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
			_ExecutionDate = executiondate
		End Sub

		''' <summary>
		''' The metadata marks this column as identity, auto-increment and read-only, yet the setter
		''' below stays public and accepts any value, including Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := Nothing, ColumnName := "FIDealScheduleId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := True, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
		Public Overridable Property FIDealScheduleId() As Integer?
			Get
				Return _FIDealScheduleId
			End Get
			Set
				_FIDealScheduleId = Value
			End Set
		End Property
		''' <summary>
		''' The metadata marks this column as not accepting nulls and as a foreign key, while the
		''' property itself can still hold Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := Nothing, ColumnName := "DealMMFIId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := True, FkColumnName := "DealMMFIId", FkTableName := "tr_DealMMFI", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
		Public Overridable Property DealMMFIId() As Integer?
			Get
				Return _DealMMFIId
			End Get
			Set
				_DealMMFIId = Value
			End Set
		End Property
		''' <summary>
		''' The column is flagged AllowDbNull False, but the property type still allows Nothing, so
		''' the class itself never rejects a missing start date.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := Nothing, ColumnName := "FromDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
		Public Overridable Property FromDate() As Date?
			Get
				Return _FromDate
			End Get
			Set
				_FromDate = Value
			End Set
		End Property
		''' <summary>
		''' The same non-null column metadata as FromDate applies here; nothing compares the two
		''' dates, so ToDate earlier than FromDate is accepted.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := Nothing, ColumnName := "ToDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
		Public Overridable Property ToDate() As Date?
			Get
				Return _ToDate
			End Get
			Set
				_ToDate = Value
			End Set
		End Property
		''' <summary>
		''' The metadata gives SqlMoney as the provider type and marks the column as not accepting
		''' nulls. Any Decimal, including negative values and zero, is stored unchanged in the
		''' field.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Decimal, ColumnDescription := Nothing, ColumnName := "InterestAmount", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney), CoreDbType := "money")>
		Public Overridable Property InterestAmount() As Decimal?
			Get
				Return _InterestAmount
			End Get
			Set
				_InterestAmount = Value
			End Set
		End Property
		''' <summary>
		''' The metadata allows null for this bit column, matching the three-state Boolean?
		''' property.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Boolean, ColumnDescription := Nothing, ColumnName := "IsExecuted", ColumnOrdinal := 0, ColumnSize := 1, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Boolean), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType := "bit")>
		Public Overridable Property IsExecuted() As Boolean?
			Get
				Return _IsExecuted
			End Get
			Set
				_IsExecuted = Value
			End Set
		End Property
		''' <summary>
		''' The metadata gives a varchar column of size 1000. The setter does not trim or check
		''' length, so longer text is held here as given.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.String, ColumnDescription := Nothing, ColumnName := "Remarks", ColumnOrdinal := 0, ColumnSize := 1000, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
		Public Overridable Property Remarks() As String
			Get
				Return _Remarks
			End Get
			Set
				_Remarks = Value
			End Set
		End Property
		''' <summary>
		''' The metadata allows null for this and the other audit columns, so a row can carry no
		''' creator or modifier values.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := Nothing, ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
		Public Overridable Property CreatedBy() As Integer?
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property
		''' <summary>
		''' DateTime column with precision 23 and scale 3 in its metadata; the property holds
		''' whatever Date value is assigned.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := Nothing, ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
		Public Overridable Property CreatedOn() As Date?
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property
		''' <summary>
		''' Stored exactly as given, with no link to CreatedBy or any check between the two user
		''' ids.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.Int32, ColumnDescription := Nothing, ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = Value
			End Set
		End Property
		''' <summary>
		''' Never updated when other properties change; the caller must set it explicitly if it
		''' should reflect a modification.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := Nothing, ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
		Public Overridable Property LastModifiedOn() As Date?
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property
		''' <summary>
		''' Nullable in the metadata, and nothing here sets it when IsExecuted becomes True, so the
		''' two may disagree.
		''' </summary>
		<AdDbColumnInfo(DbType := System.Data.DbType.DateTime, ColumnDescription := Nothing, ColumnName := "ExecutionDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Date), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
		Public Overridable Property ExecutionDate() As Date?
			Get
				Return _ExecutionDate
			End Get
			Set
				_ExecutionDate = Value
			End Set
		End Property

	End Class
End Namespace
