' Holds one row of dormant-transaction column values as a plain object. Each column is a private
' field exposed through an Overridable property, and its AdDbColumnInfoAttribute records the
' column name, database type, size, nullability and any key or foreign-key link. Values come in
' all at once through the seventeen-argument constructor or one at a time through the setters, and
' they leave only through the getters. No member calls another, so no call order is required.
' Every field starts as Nothing and changes only when assigned, and no setter checks a value
' against its column's metadata.
Imports System


Namespace Model

''' <summary>
''' The class only stores values. Because every property is Overridable, a derived class can
''' intercept reads and writes. Callers of this class itself always get back exactly what was last
''' assigned.
''' </summary>
Public Class x_DormantTransaction

	''' <summary>
	''' Leaves every field at its default of Nothing, so each property reads Nothing until it is
	''' set. Use this form when values are filled in one property at a time.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Takes one argument per column, in the same order as the fields below, and copies each into
	''' its field with no checks or conversion. Many neighbouring parameters share a type, so a
	''' mix-up still compiles: for example, passing the contra account head in the accountheadid
	''' slot. Keep this parameter list in step with the fields whenever columns are added or moved.
	''' </summary>
	Public Sub New( _
				ByVal dormanttransactionid As Nullable(Of Integer), _
				ByVal accountid As Nullable(Of Integer), _
				ByVal uptodate As Nullable(Of DateTime), _
				ByVal accountheadid As Nullable(Of Integer), _
				ByVal contraaccountheadid As Nullable(Of Integer), _
				ByVal executiondate As Nullable(Of DateTime), _
				ByVal lasttransactiondate As Nullable(Of DateTime), _
				ByVal passflag As Nullable(Of Boolean), _
				ByVal postflag As Nullable(Of Boolean), _
				ByVal orgelementid As Nullable(Of Integer), _
				ByVal remark As String, _
				ByVal enteredby As Nullable(Of Integer), _
				ByVal passedby As Nullable(Of Integer), _
				ByVal createdby As Nullable(Of Integer), _
				ByVal createdon As Nullable(Of DateTime), _
				ByVal lastmodifiedby As Nullable(Of Integer), _
				ByVal lastmodifiedon As Nullable(Of DateTime))
		' These assignments go straight to the backing fields rather than through the properties.
		' As a result, a derived class's override of a property setter does not run during
		' construction.
		_DormantTransactionId = dormanttransactionid
		_AccountId = accountid
		_UpToDate = uptodate
		_AccountHeadId = accountheadid
		_ContraAccountHeadId = contraaccountheadid
		_ExecutionDate = executiondate
		_LastTransactionDate = lasttransactiondate
		_PassFlag = passflag
		_PostFlag = postflag
		_OrgElementId = orgelementid
		_Remark = remark
		_EnteredBy = enteredby
		_PassedBy = passedby
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub
	
	
	''' <summary>
	''' The row key. The attribute marks it as primary key, identity, auto-increment and read-only,
	''' which points to the database supplying the number on insert. The public setter still stores
	''' any value, including Nothing, because it does nothing but store.
	''' </summary>
	Private _DormantTransactionId As  Nullable(Of Integer)
	''' <summary>
	''' Attribute arguments are metadata that can be read by reflection. They do not change how the
	''' getter or setter behaves.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "DormantTransactionId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := true, IsAutoIncrement := true, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := true, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := true, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property DormantTransactionId() As  Nullable(Of Integer)
		Get
			Return _DormantTransactionId
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _DormantTransactionId = value
		End Set
	End Property
	
	''' <summary>
	''' The attribute links this column to AccountId in b_Account and says it may not be null. The
	''' Nullable type still lets the field hold Nothing, so a new instance carries no account until
	''' one is assigned.
	''' </summary>
	Private _AccountId As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "AccountId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "AccountId", FkTableName := "b_Account", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property AccountId() As  Nullable(Of Integer)
		Get
			Return _AccountId
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _AccountId = value
		End Set
	End Property
	
	''' <summary>
	''' Recorded as a non-null datetime column with precision 23 and scale 3, which matches
	''' SqlDateTime. SqlDateTime accepts a narrower range than DateTime, so a value such as
	''' DateTime.MinValue fits in this field but cannot be represented as SqlDateTime.
	''' </summary>
	Private _UpToDate As  Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "UpToDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property UpToDate() As  Nullable(Of DateTime)
		Get
			Return _UpToDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
            _UpToDate = value
		End Set
	End Property
	
	''' <summary>
	''' Foreign key to AccountHeadId in g_AccountHead. This field and ContraAccountHeadId both hold
	''' account-head ids of the same type, but only this one is marked as a foreign key in its
	''' attribute.
	''' </summary>
	Private _AccountHeadId As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "AccountHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "AccountHeadId", FkTableName := "g_AccountHead", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property AccountHeadId() As  Nullable(Of Integer)
		Get
			Return _AccountHeadId
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _AccountHeadId = value
		End Set
	End Property
	
	''' <summary>
	''' The attribute says not null, IsForeignKey is false and no table is recorded. The metadata
	''' therefore names no table for checking this value, unlike AccountHeadId above.
	''' </summary>
	Private _ContraAccountHeadId As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "ContraAccountHeadId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property ContraAccountHeadId() As  Nullable(Of Integer)
		Get
			Return _ContraAccountHeadId
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _ContraAccountHeadId = value
		End Set
	End Property
	
	''' <summary>
	''' Same non-null datetime metadata as UpToDate, with the same SqlDateTime range limit. Nothing
	''' stored here does not match the column's AllowDbNull setting of false.
	''' </summary>
	Private _ExecutionDate As  Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "ExecutionDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property ExecutionDate() As  Nullable(Of DateTime)
		Get
			Return _ExecutionDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
            _ExecutionDate = value
		End Set
	End Property
	
	''' <summary>
	''' The only one of the three business dates whose attribute allows null. Nothing here matches
	''' the column, while Nothing in UpToDate or ExecutionDate does not.
	''' </summary>
	Private _LastTransactionDate As  Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastTransactionDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property LastTransactionDate() As  Nullable(Of DateTime)
		Get
			Return _LastTransactionDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
            _LastTransactionDate = value
		End Set
	End Property
	
	''' <summary>
	''' Nullable(Of Boolean) has three states: True, False and Nothing. The non-null bit column this
	''' maps to holds only two, so Nothing here means unset on the object, not a stored value.
	''' </summary>
	Private _PassFlag As  Nullable(Of Boolean)
	<AdDbColumnInfoAttribute(DbType := DbType.Boolean, ColumnDescription := "", ColumnName := "PassFlag", ColumnOrdinal := 0, ColumnSize := 1, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Boolean), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
	Public Overridable Property PassFlag() As  Nullable(Of Boolean)
		Get
			Return _PassFlag
		End Get
		Set(ByVal value As Nullable(Of Boolean))
            _PassFlag = value
		End Set
	End Property
	
	''' <summary>
	''' Shaped like PassFlag but fully independent. Nothing in the class ties the two flags
	''' together, so PostFlag True with PassFlag False is stored without complaint.
	''' </summary>
	Private _PostFlag As  Nullable(Of Boolean)
	<AdDbColumnInfoAttribute(DbType := DbType.Boolean, ColumnDescription := "", ColumnName := "PostFlag", ColumnOrdinal := 0, ColumnSize := 1, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Boolean), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
	Public Overridable Property PostFlag() As  Nullable(Of Boolean)
		Get
			Return _PostFlag
		End Get
		Set(ByVal value As Nullable(Of Boolean))
            _PostFlag = value
		End Set
	End Property
	
	''' <summary>
	''' Foreign key to OrgElementId in g_OrgElement, recorded as non-null. As with AccountId, the
	''' field itself accepts Nothing.
	''' </summary>
	Private _OrgElementId As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "OrgElementId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "OrgElementId", FkTableName := "g_OrgElement", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property OrgElementId() As  Nullable(Of Integer)
		Get
			Return _OrgElementId
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _OrgElementId = value
		End Set
	End Property
	
	''' <summary>
	''' The only reference-type field, so its default is a Nothing string rather than an empty
	''' Nullable. The attribute records varchar with size 255 and nulls allowed. The setter keeps a
	''' string of any length: a 300-character remark is stored whole here, and the 255 limit matters
	''' only where the column metadata is applied.
	''' </summary>
	Private _Remark As String
	<AdDbColumnInfoAttribute(DbType := DbType.String, ColumnDescription := "", ColumnName := "Remark", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
	Public Overridable Property Remark() As String
		Get
			Return _Remark
		End Get
		Set(ByVal value As String)
            _Remark = value
		End Set
	End Property
	
	''' <summary>
	''' EnteredBy is the only one of the four user-id fields whose attribute disallows null.
	''' PassedBy, CreatedBy and LastModifiedBy allow it, and none of the four is marked as a foreign
	''' key.
	''' </summary>
	Private _EnteredBy As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "EnteredBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property EnteredBy() As  Nullable(Of Integer)
		Get
			Return _EnteredBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _EnteredBy = value
		End Set
	End Property
	
	''' <summary>
	''' Recorded as nullable, so Nothing here matches the column.
	''' </summary>
	Private _PassedBy As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "PassedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property PassedBy() As  Nullable(Of Integer)
		Get
			Return _PassedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _PassedBy = value
		End Set
	End Property
	
	''' <summary>
	''' CreatedBy and CreatedOn both allow null in their attributes. Nothing in the class fills them
	''' in automatically, so they hold whatever the caller assigns, or Nothing when the
	''' parameterless constructor was used.
	''' </summary>
	Private _CreatedBy As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property CreatedBy() As  Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
		End Set
	End Property
	
	''' <summary>
	''' Same datetime metadata as the other date columns, except that null is allowed. A DateTime
	''' outside the SqlDateTime range is still accepted by the field.
	''' </summary>
	Private _CreatedOn As  Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property CreatedOn() As  Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
		End Set
	End Property
	
	''' <summary>
	''' The class does not update LastModifiedBy or LastModifiedOn when other setters run. For
	''' example, changing Remark leaves both values as they were, so any change tracking must set
	''' them explicitly.
	''' </summary>
	Private _LastModifiedBy As  Nullable(Of Integer)
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property LastModifiedBy() As  Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
		End Set
	End Property
	
	''' <summary>
	''' Nullable datetime with the same SqlDateTime precision as the other dates. Like every setter
	''' here, this one stores the value exactly as given.
	''' </summary>
	Private _LastModifiedOn As  Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property LastModifiedOn() As  Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
		End Set
	End Property
	
End Class

End Namespace
