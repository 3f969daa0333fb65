' Holds one leave application row as a plain data object whose fifteen private fields map one to
' one onto Nullable-typed Overridable properties, each marked with an AdDbColumnInfoAttribute that
' records its column name, database type, size, nullability and key or foreign-key role. An
' instance is either built empty and filled property by property, or built in one step through the
' full constructor. No method here validates, derives or saves anything, so any checks on dates,
' approval state or audit values must be done by the code that creates or stores the object.
Imports Pelravia.Bank.Model

Namespace Model
''' <summary>
''' The class has no behaviour beyond holding values. Every property is Overridable, so a derived
''' class can intercept any get or set, for example to track changes.
''' </summary>
Public Class h_LeaveApplication
    Private _LeaveApplicationId As System.Nullable(Of Integer)
    Private _LeaveTypeId As System.Nullable(Of Integer)
    Private _EmployeeId As System.Nullable(Of Integer)
    Private _ApplicationDate As System.Nullable(Of DateTime)
    Private _FromDate As System.Nullable(Of DateTime)
    Private _ToDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Nothing here computes this from FromDate and ToDate, or checks that ToDate is not before
    ''' FromDate. Callers must keep all three consistent themselves.
    ''' </summary>
    Private _TotalDays As System.Nullable(Of Decimal)
    ''' <summary>
    ''' IsApproved, ApprovedBy and Cancelled are independent fields. The class does not stop an
    ''' application from being both approved and cancelled, and it does not require ApprovedBy to be
    ''' set when IsApproved is True.
    ''' </summary>
    Private _IsApproved As System.Nullable(Of Boolean)
    Private _ApprovedBy As System.Nullable(Of Integer)
    Private _Cancelled As System.Nullable(Of Boolean)
    Private _Remarks As String
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves every field as Nothing. Each Nullable property starts with HasValue False and Remarks
    ''' starts as a null string, so columns marked AllowDbNull False must be set before the object
    ''' is written.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Arguments are positional and follow the field order. Five of them are Integer? and five are
    ''' DateTime?, so passing two same-typed values in the wrong order, such as EmployeeId and
    ''' LeaveTypeId, still compiles and silently stores the wrong data.
    ''' </summary>
    Public Sub New(ByVal leaveapplicationid As System.Nullable(Of Integer), ByVal leavetypeid As System.Nullable(Of Integer), ByVal employeeid As System.Nullable(Of Integer), ByVal applicationdate As System.Nullable(Of DateTime), ByVal fromdate As System.Nullable(Of DateTime), ByVal todate As System.Nullable(Of DateTime), ByVal totaldays As System.Nullable(Of Decimal), ByVal isapproved As System.Nullable(Of Boolean), ByVal approvedby As System.Nullable(Of Integer), ByVal cancelled As System.Nullable(Of Boolean), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))

        ' The constructor copies the values in as given and does not check them. Nothing still
        ' passes through for columns the metadata marks as not nullable.
        Me._LeaveApplicationId = leaveapplicationid
        Me._LeaveTypeId = leavetypeid
        Me._EmployeeId = employeeid
        Me._ApplicationDate = applicationdate
        Me._FromDate = fromdate
        Me._ToDate = todate
        Me._TotalDays = totaldays
        Me._IsApproved = isapproved
        Me._ApprovedBy = approvedby
        Me._Cancelled = cancelled
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon

    End Sub

    ''' <summary>
    ''' The metadata marks this as the identity primary key with IsReadOnly and IsAutoIncrement set,
    ''' so the database supplies the value. The setter is still public, and the class itself does
    ''' not enforce read-only use.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="LeaveApplicationId", DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, CoreDbType:="int", ColumnDescription:="", ColumnSize:=4, IsPrimaryKey:=True, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=True, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsIdentity:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnOrdinal:=0)> _
    Public Overridable Property LeaveApplicationId() As System.Nullable(Of Integer)
        Get
            Return Me._LeaveApplicationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' On a new, unsaved instance this usually stays Nothing until a value is assigned
            ' after the insert.
            Me._LeaveApplicationId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a foreign key to LeaveTypeId in h_LeaveType. The class only holds the number and
    ''' does not confirm that the referenced row exists.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="LeaveTypeId", DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, CoreDbType:="int", ColumnDescription:="", ColumnSize:=4, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=True, FkColumnName:="LeaveTypeId", FkTableName:="h_LeaveType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnOrdinal:=0)> _
    Public Overridable Property LeaveTypeId() As System.Nullable(Of Integer)
        Get
            Return Me._LeaveTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LeaveTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a foreign key to EmployeeId in h_Employee and marked not nullable. The type is
    ''' still Integer?, so the requirement is only met if the caller sets a value.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="EmployeeId", DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, CoreDbType:="int", ColumnDescription:="", ColumnSize:=4, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnOrdinal:=0)> _
    Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
        Get
            Return Me._EmployeeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._EmployeeId = value
        End Set
    End Property

    ''' <summary>
    ''' All date properties map to the SQL Server datetime type. That type has a narrower range and
    ''' coarser time precision than .NET DateTime, so a value can come back from the database
    ''' slightly different from the one that was set.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="ApplicationDate", DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, CoreDbType:="datetime", ColumnDescription:="", ColumnSize:=8, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnOrdinal:=0)> _
    Public Overridable Property ApplicationDate() As System.Nullable(Of DateTime)
        Get
            Return Me._ApplicationDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._ApplicationDate = value
        End Set
    End Property

    ''' <summary>
    ''' FromDate and ToDate are plain DateTime values with no rule about time of day. Whether a
    ''' range counts as inclusive is decided by the code that uses them.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="FromDate", DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, CoreDbType:="datetime", ColumnDescription:="", ColumnSize:=8, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnOrdinal:=0)> _
    Public Overridable Property FromDate() As System.Nullable(Of DateTime)
        Get
            Return Me._FromDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._FromDate = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any value, including one earlier than FromDate.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="ToDate", DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, CoreDbType:="datetime", ColumnDescription:="", ColumnSize:=8, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnOrdinal:=0)> _
    Public Overridable Property ToDate() As System.Nullable(Of DateTime)
        Get
            Return Me._ToDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._ToDate = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata declares a decimal column with scale 0, so the column holds whole numbers only.
    ''' The property type itself can carry a fraction such as 1.5, and how that fraction is handled
    ''' on save is not decided here.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="TotalDays", DbType:=System.Data.DbType.Decimal, DataTypeName:=Nothing, CoreDbType:="decimal", ColumnDescription:="", ColumnSize:=17, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(Decimal), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), ColumnOrdinal:=0)> _
    Public Overridable Property TotalDays() As System.Nullable(Of Decimal)
        Get
            Return Me._TotalDays
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._TotalDays = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a bit column marked not nullable. Nothing is still allowed in the property, so the
    ''' caller must choose True or False before the row is written.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="IsApproved", DbType:=System.Data.DbType.Boolean, DataTypeName:=Nothing, CoreDbType:="bit", ColumnDescription:="", ColumnSize:=1, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(Boolean), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), ColumnOrdinal:=0)> _
    Public Overridable Property IsApproved() As System.Nullable(Of Boolean)
        Get
            Return Me._IsApproved
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._IsApproved = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike EmployeeId, this is nullable and is not flagged as a foreign key. It can therefore
    ''' hold Nothing while an application is still pending.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="ApprovedBy", DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, CoreDbType:="int", ColumnDescription:="", ColumnSize:=4, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnOrdinal:=0)> _
    Public Overridable Property ApprovedBy() As System.Nullable(Of Integer)
        Get
            Return Me._ApprovedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._ApprovedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a non-nullable bit column, the same way IsApproved is. The property keeps whatever
    ''' value it is given and does not change IsApproved or ApprovedBy.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="Cancelled", DbType:=System.Data.DbType.Boolean, DataTypeName:=Nothing, CoreDbType:="bit", ColumnDescription:="", ColumnSize:=1, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, DataType:=GetType(Boolean), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), ColumnOrdinal:=0)> _
    Public Overridable Property Cancelled() As System.Nullable(Of Boolean)
        Get
            Return Me._Cancelled
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._Cancelled = value
        End Set
    End Property

    ''' <summary>
    ''' The column is declared as varchar of size 255. The setter does not check or trim the length,
    ''' so longer text is only caught, or cut, when it is stored. The column type is also
    ''' non-Unicode.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="Remarks", DbType:=System.Data.DbType.String, DataTypeName:=Nothing, CoreDbType:="varchar", ColumnDescription:="", ColumnSize:=255, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, DataType:=GetType(String), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), ColumnOrdinal:=0)> _
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set(ByVal value As String)
            Me._Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' The four audit properties from here on are all marked AllowDbNull True. Nothing in this
    ''' class stamps them automatically, so creation details stay Nothing unless a caller sets them.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="CreatedBy", DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, CoreDbType:="int", ColumnDescription:="", ColumnSize:=4, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnOrdinal:=0)> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This is not filled with the current time on construction. Both constructors leave it as
    ''' Nothing unless a value is passed in or assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="CreatedOn", DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, CoreDbType:="datetime", ColumnDescription:="", ColumnSize:=8, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnOrdinal:=0)> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The class does not update this when other properties change. The modification audit pair
    ''' must be set explicitly by whoever saves the edit.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="LastModifiedBy", DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, CoreDbType:="int", ColumnDescription:="", ColumnSize:=4, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnOrdinal:=0)> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Like CreatedOn, this is mapped to datetime and is nullable in the database. It keeps
    ''' whatever value was last assigned, and no setter elsewhere in the class touches it.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="LastModifiedOn", DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, CoreDbType:="datetime", ColumnDescription:="", ColumnSize:=8, IsPrimaryKey:=False, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsIdentity:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnOrdinal:=0)> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
