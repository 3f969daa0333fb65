' Holds one transfer record in memory as twenty-six values, each kept in a private backing field
' and exposed through a read/write property that carries an attribute describing its database
' column. Values arrive in one of two ways: through the full constructor, which writes the backing
' fields directly, or through the empty constructor followed by property assignments. Both ways
' fill the same fields, and the getters return them unchanged. The class computes nothing and
' checks nothing, so the column rules in the attributes (non-null columns, sizes, keys and
' foreign-key targets) describe the data but are not enforced by anything in this class.
Namespace Model


''' <summary>
''' Every value is a nullable value type or a String, so a freshly built instance holds Nothing in
''' every field. A column whose attribute says AllowDbNull false can therefore still be Nothing
''' here. Any code that writes this object back has to deal with that case.
''' </summary>
Public Class h_Transfer
    
	''' <summary>
	''' Leaves all twenty-six fields at Nothing. Use this form when the object is filled one
	''' property at a time. Nothing here sets CreatedOn or any other column, even where the
	''' attribute records a default value.
	''' </summary>
	Public Sub New()
    End Sub

	''' <summary>
	''' Takes the values by position in the same order as the fields below. Many neighbouring
	''' parameters share a type: the four Integer? ids at the front, the three dates RelievingDate,
	''' ProposedJoiningDate and JoiningDate, and the three remark strings. Swapping two of them
	''' still compiles and silently stores each value under the other name. When adding a column,
	''' append both a parameter and an assignment here, or the new field stays Nothing on this path.
	''' </summary>
	Public Sub New(transferorderid As Integer?, transfertypeid As Integer?, relievetypeid As Integer?, jointtypeid As Integer?, employeeid As Integer?, effectivedate As DateTime?, presentappointmentdate As DateTime?, orgelementid As Integer?, orgelementdepartmentid As Integer?, orgelementidnew As Integer?, orgelementdepartmentidnew As Integer?, transferrefnumber As String, relievingdate As DateTime?, proposedjoiningdate As DateTime?, joiningdate As DateTime?, relieverefnumber As String, joinrefnumber As String, relievedby As Integer?, joiningby As Integer?, transferremarks As String, relievingremarks As String, joiningremarks As String, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
        ' Assigns the backing fields, not the properties. If a derived class overrides a setter,
        ' that override does not run for values passed to this constructor, although it does run
        ' for later assignments through the property.
        _TransferOrderId = transferorderid
		_TransferTypeId = transfertypeid
		_RelieveTypeId = relievetypeid
		_JointTypeId = jointtypeid
		_EmployeeId = employeeid
		_EffectiveDate = effectivedate
		_PresentAppointmentDate = presentappointmentdate
		_OrgElementId = orgelementid
		_OrgElementDepartmentId = orgelementdepartmentid
		_OrgElementIdNew = orgelementidnew
		_OrgElementDepartmentIdNew = orgelementdepartmentidnew
		_TransferRefNumber = transferrefnumber
		_RelievingDate = relievingdate
		_ProposedJoiningDate = proposedjoiningdate
		_JoiningDate = joiningdate
		_RelieveRefNumber = relieverefnumber
		_JoinRefNumber = joinrefnumber
		_RelievedBy = relievedby
		_JoiningBy = joiningby
		_TransferRemarks = transferremarks
		_RelievingRemarks = relievingremarks
		_JoiningRemarks = joiningremarks
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
    End Sub


    ''' <summary>
    ''' Backing field for the record's key. It is Nothing until a caller assigns it or passes it to
    ''' the constructor.
    ''' </summary>
    Private _TransferOrderId As Integer?
    ''' <summary>
    ''' The attribute describes this column as the primary key, an identity and auto-increment
    ''' column, and read-only. A new record is therefore expected to get its value from the database
    ''' rather than from the caller. The attribute's metadata alone sets no such limit on the public
    ''' setter below.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "TransferOrderId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := true, IsAutoIncrement := true, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := true, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := true, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property TransferOrderId As Integer?
        Get
            Return _TransferOrderId
        End Get
        Set
            ' Stores the value as given, with no range or uniqueness check. A zero or negative id
            ' is accepted like any other.
            _TransferOrderId = Value
        End Set
    End Property

    ''' <summary>
    ''' Transfer type reference. Its attribute points to h_TransferType.TransferTypeId and marks the
    ''' column as not nullable.
    ''' </summary>
    Private _TransferTypeId As Integer?
    ''' <summary>
    ''' A value that matches no h_TransferType row is not caught here; only the database or other
    ''' code can reject it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "TransferTypeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "TransferTypeId", FkTableName := "h_TransferType", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property TransferTypeId As Integer?
        Get
            Return _TransferTypeId
        End Get
        Set
            _TransferTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable reference whose attribute also targets h_TransferType.TransferTypeId. It shares one
    ''' lookup table with TransferTypeId and JointTypeId.
    ''' </summary>
    Private _RelieveTypeId As Integer?
    ''' <summary>
    ''' AllowDbNull is true, so Nothing is a legal stored value for this column, unlike
    ''' TransferTypeId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "RelieveTypeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "TransferTypeId", FkTableName := "h_TransferType", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property RelieveTypeId As Integer?
        Get
            Return _RelieveTypeId
        End Get
        Set
            _RelieveTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Third reference into h_TransferType.TransferTypeId, nullable like RelieveTypeId. The
    ''' property keeps the JointTypeId spelling because the column name in the attribute matches it.
    ''' </summary>
    Private _JointTypeId As Integer?
    ''' <summary>
    ''' Renaming the property without updating ColumnName in the attribute would break the link
    ''' between them. The attribute names the column explicitly, not by the property's name.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "JointTypeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "TransferTypeId", FkTableName := "h_TransferType", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property JointTypeId As Integer?
        Get
            Return _JointTypeId
        End Get
        Set
            _JointTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Identifies the person the record belongs to. Its attribute links it to h_Employee.EmployeeId
    ''' and marks it as not nullable.
    ''' </summary>
    Private _EmployeeId As Integer?
    ''' <summary>
    ''' RelievedBy and JoiningBy point to the same h_Employee.EmployeeId column. All three can hold
    ''' the same id, and nothing here stops that.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "EmployeeId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "EmployeeId", FkTableName := "h_Employee", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property EmployeeId As Integer?
        Get
            Return _EmployeeId
        End Get
        Set
            _EmployeeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Required date per its attribute (AllowDbNull false), stored as DateTime? so an unset value
    ''' shows as Nothing instead of DateTime.MinValue.
    ''' </summary>
    Private _EffectiveDate As DateTime?
    ''' <summary>
    ''' The column is SQL Server datetime, whose range begins far later than DateTime.MinValue. A
    ''' value such as DateTime.MinValue fits this property but not the column. Any time of day is
    ''' kept here as given; no rounding happens in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "EffectiveDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property EffectiveDate As DateTime?
        Get
            Return _EffectiveDate
        End Get
        Set
            _EffectiveDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime column with no foreign key. The class does not compare it to EffectiveDate
    ''' or any other date.
    ''' </summary>
    Private _PresentAppointmentDate As DateTime?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "PresentAppointmentDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property PresentAppointmentDate As DateTime?
        Get
            Return _PresentAppointmentDate
        End Get
        Set
            _PresentAppointmentDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Organisation reference with a foreign key to g_OrgElement.OrgElementId, marked not nullable.
    ''' It pairs with OrgElementDepartmentId, which points to g_OrgElementDepartment.
    ''' </summary>
    Private _OrgElementId As Integer?
    ''' <summary>
    ''' Nothing here checks that OrgElementDepartmentId belongs to this OrgElementId. The two are
    ''' independent fields.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "OrgElementId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "OrgElementId", FkTableName := "g_OrgElement", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property OrgElementId As Integer?
        Get
            Return _OrgElementId
        End Get
        Set
            _OrgElementId = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable department reference. Its attribute targets
    ''' g_OrgElementDepartment.OrgElementDepartmentId, the same column OrgElementDepartmentIdNew
    ''' points to.
    ''' </summary>
    Private _OrgElementDepartmentId As Integer?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "OrgElementDepartmentId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "OrgElementDepartmentId", FkTableName := "g_OrgElementDepartment", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property OrgElementDepartmentId As Integer?
        Get
            Return _OrgElementDepartmentId
        End Get
        Set
            _OrgElementDepartmentId = Value
        End Set
    End Property

    ''' <summary>
    ''' Not-nullable integer column. Its attribute records no foreign key, unlike OrgElementId, so
    ''' the attribute alone ties it to no table.
    ''' </summary>
    Private _OrgElementIdNew As Integer?
    ''' <summary>
    ''' It may hold the same value as OrgElementId; the class does not compare the two.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "OrgElementIdNew", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property OrgElementIdNew As Integer?
        Get
            Return _OrgElementIdNew
        End Get
        Set
            _OrgElementIdNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable department reference. Its ColumnName is OrgElementDepartmentIdNew, but its foreign
    ''' key names the OrgElementDepartmentId column of g_OrgElementDepartment.
    ''' </summary>
    Private _OrgElementDepartmentIdNew As Integer?
    ''' <summary>
    ''' FkColumnName is the target table's column, not this one. That is why it differs from
    ''' ColumnName here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "OrgElementDepartmentIdNew", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "OrgElementDepartmentId", FkTableName := "g_OrgElementDepartment", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property OrgElementDepartmentIdNew As Integer?
        Get
            Return _OrgElementDepartmentIdNew
        End Get
        Set
            _OrgElementDepartmentIdNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Required reference string (AllowDbNull false) for a varchar column of size 50. An empty
    ''' string is a non-null value and passes the non-null rule that Nothing fails.
    ''' </summary>
    Private _TransferRefNumber As String
    ''' <summary>
    ''' The setter does not trim or shorten text. A 60-character value is held here whole, and
    ''' whether it is truncated or rejected depends on the code that writes it to the 50-wide
    ''' column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.[String], ColumnDescription := "", ColumnName := "TransferRefNumber", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
    Public Overridable Property TransferRefNumber As String
        Get
            Return _TransferRefNumber
        End Get
        Set
            _TransferRefNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional date. The class does not order it against JoiningDate or ProposedJoiningDate; a
    ''' relieving date later than the joining date is accepted.
    ''' </summary>
    Private _RelievingDate As DateTime?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "RelievingDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property RelievingDate As DateTime?
        Get
            Return _RelievingDate
        End Get
        Set
            _RelievingDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional planned date, kept apart from JoiningDate so both values can exist together.
    ''' Setting one never changes the other.
    ''' </summary>
    Private _ProposedJoiningDate As DateTime?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "ProposedJoiningDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property ProposedJoiningDate As DateTime?
        Get
            Return _ProposedJoiningDate
        End Get
        Set
            _ProposedJoiningDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional actual date with the same datetime range limit as EffectiveDate when it is stored.
    ''' </summary>
    Private _JoiningDate As DateTime?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "JoiningDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property JoiningDate As DateTime?
        Get
            Return _JoiningDate
        End Get
        Set
            _JoiningDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional varchar of size 50. Unlike TransferRefNumber, Nothing is an allowed stored value
    ''' here.
    ''' </summary>
    Private _RelieveRefNumber As String
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.[String], ColumnDescription := "", ColumnName := "RelieveRefNumber", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
    Public Overridable Property RelieveRefNumber As String
        Get
            Return _RelieveRefNumber
        End Get
        Set
            _RelieveRefNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Same size and nullability as RelieveRefNumber. The two reference strings are not checked for
    ''' uniqueness, against each other or across records.
    ''' </summary>
    Private _JoinRefNumber As String
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.[String], ColumnDescription := "", ColumnName := "JoinRefNumber", ColumnOrdinal := 0, ColumnSize := 50, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
    Public Overridable Property JoinRefNumber As String
        Get
            Return _JoinRefNumber
        End Get
        Set
            _JoinRefNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional employee reference to h_Employee.EmployeeId. It is independent of EmployeeId and
    ''' may equal it.
    ''' </summary>
    Private _RelievedBy As Integer?
    ''' <summary>
    ''' Nothing signals an unset value here. Zero is not treated as empty, so zero and Nothing are
    ''' two different states.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "RelievedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "EmployeeId", FkTableName := "h_Employee", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property RelievedBy As Integer?
        Get
            Return _RelievedBy
        End Get
        Set
            _RelievedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional employee reference with the same h_Employee.EmployeeId target as RelievedBy and
    ''' EmployeeId.
    ''' </summary>
    Private _JoiningBy As Integer?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "JoiningBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := true, FkColumnName := "EmployeeId", FkTableName := "h_Employee", NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property JoiningBy As Integer?
        Get
            Return _JoiningBy
        End Get
        Set
            _JoiningBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional free text for a varchar column of size 255, wider than the 50 used by the reference
    ''' numbers.
    ''' </summary>
    Private _TransferRemarks As String
    ''' <summary>
    ''' As with the other strings, longer text is kept here unchanged, so length limits only apply
    ''' when the value is stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.[String], ColumnDescription := "", ColumnName := "TransferRemarks", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
    Public Overridable Property TransferRemarks As String
        Get
            Return _TransferRemarks
        End Get
        Set
            _TransferRemarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional free text of size 255, separate from TransferRemarks and JoiningRemarks; none of
    ''' the three is copied into another.
    ''' </summary>
    Private _RelievingRemarks As String
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.[String], ColumnDescription := "", ColumnName := "RelievingRemarks", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
    Public Overridable Property RelievingRemarks As String
        Get
            Return _RelievingRemarks
        End Get
        Set
            _RelievingRemarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Last of the three 255-wide remark strings; nullable, with no foreign key.
    ''' </summary>
    Private _JoiningRemarks As String
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.[String], ColumnDescription := "", ColumnName := "JoiningRemarks", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlString), CoreDbType := "varchar")>
    Public Overridable Property JoiningRemarks As String
        Get
            Return _JoiningRemarks
        End Get
        Set
            _JoiningRemarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional user or employee id for audit. Its attribute records no foreign key, unlike
    ''' RelievedBy and JoiningBy, so no table link is described for it.
    ''' </summary>
    Private _CreatedBy As Integer?
    ''' <summary>
    ''' The class fills nothing in automatically. Unless a caller sets it, the value stays Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property CreatedBy As Integer?
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit timestamp. Its attribute is the only one in the class with HasDefaultValue true, which
    ''' marks a database-side default for this column.
    ''' </summary>
    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' The property itself starts at Nothing with either constructor. Any default takes effect only
    ''' where the value is omitted on insert, not in this object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := true, DefaultValue := 0, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property CreatedOn As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit id of the last editor, nullable and with no foreign key, mirroring CreatedBy.
    ''' </summary>
    Private _LastModifiedBy As Integer?
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlInt32), CoreDbType := "int")>
    Public Overridable Property LastModifiedBy As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit timestamp for the last edit. The setters of other properties do not touch it, so
    ''' changing a field here leaves LastModifiedOn as it was.
    ''' </summary>
    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Like CreatedOn it maps to a datetime column, but with no default value recorded in its
    ''' attribute.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType :=Global.System.Data.DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType (Global.System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")>
    Public Overridable Property LastModifiedOn As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set
            ' Last assignment in the class. Like every other setter it only stores the value, with
            ' no change notice and no check.
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
