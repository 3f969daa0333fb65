' Holds one row of an employee's qualification history as a plain in-memory record: the employee,
' the qualification, the institute, the score and the audit stamps. Each private field backs
' exactly one public property, and each getter and setter reads or writes only that field. Each
' property carries an AdDbColumnInfo attribute describing its column's type, size, nullability and
' key role. None of this metadata is enforced inside the class, so any limit it declares must be
' checked by callers or by code that reads the attribute.
Namespace Model

Public Class h_QualificationHistory
    ''' <summary>
    ''' Every value-type field is Nullable, so a freshly built object can tell "not yet set"
    ''' (Nothing) apart from a real zero.
    ''' </summary>
    Private _QualificationHistoryId As Nullable(Of Integer)

    Private _EmployeeId As Nullable(Of Integer)

    Private _QualificationId As Nullable(Of Integer)

    Private _Institute As String

    Private _Percentage As Nullable(Of Decimal)

    Private _Grade As String

    Private _PassingYear As Nullable(Of Integer)

    Private _CreatedBy As Nullable(Of Integer)

    Private _CreatedOn As Nullable(Of Date)

    Private _LastModifiedBy As Nullable(Of Integer)

    Private _LastModifiedOn As Nullable(Of Date)

    ''' <summary>
    ''' Leaves every field as Nothing, so an object can be created empty and filled one property at
    ''' a time.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional, and several share the type Nullable(Of Integer), such as
    ''' employeeid, qualificationid, createdby and lastmodifiedby. Passing two of them in swapped
    ''' order still compiles and silently stores each value in the wrong field.
    ''' </summary>
    Public Sub New(ByVal qualificationhistoryid As Nullable(Of Integer), ByVal employeeid As Nullable(Of Integer), ByVal qualificationid As Nullable(Of Integer), ByVal institute As String, ByVal percentage As Nullable(Of Decimal), ByVal grade As String, ByVal passingyear As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        _QualificationHistoryId = qualificationhistoryid
        _EmployeeId = employeeid
        _QualificationId = qualificationid
        _Institute = institute
        _Percentage = percentage
        _Grade = grade
        _PassingYear = passingyear
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The metadata marks this as the primary key and as an identity, auto-increment, read-only
    ''' column, so the value is meant to come from the database. The setter stays public and accepts
    ''' any value, including Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="QualificationHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property QualificationHistoryId() As Nullable(Of Integer)
        Get
            Return _QualificationHistoryId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _QualificationHistoryId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a non-null foreign key to EmployeeId in h_Employee. The property still accepts
    ''' Nothing, so a record built with the empty constructor breaks that rule until EmployeeId is
    ''' assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property EmployeeId() As Nullable(Of Integer)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _EmployeeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as EmployeeId, pointing at QualificationId in h_Qualification. It is likewise
    ''' declared non-null but is not checked here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="QualificationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="QualificationId", FkTableName:="h_Qualification", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property QualificationId() As Nullable(Of Integer)
        Get
            Return _QualificationId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _QualificationId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a nullable varchar of size 100. The setter stores strings of any length, so text
    ''' longer than 100 characters is kept in memory unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Institute", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Institute() As String
        Get
            Return _Institute
        End Get
        Set(ByVal Value As String)
            _Institute = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared with precision 5 and scale 2, which allows at most three digits before the point
    ''' and two after, so 999.99 is the largest value that fits. A value such as 87.456 has three
    ''' decimals and 1000 has four whole digits. The setter stores either one exactly as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")>
    Public Overridable Property Percentage() As Nullable(Of Decimal)
        Get
            Return _Percentage
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Percentage = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a char column of size 1, so a single character such as "A" fits. A value like
    ''' "A+" is longer than the declared size but is stored here as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Grade", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")>
    Public Overridable Property Grade() As String
        Get
            Return _Grade
        End Get
        Set(ByVal Value As String)
            _Grade = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain nullable int with no range in its metadata. The setter accepts any Integer,
    ''' including zero and negative years.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassingYear", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property PassingYear() As Nullable(Of Integer)
        Get
            Return _PassingYear
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _PassingYear = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike EmployeeId, this audit column carries no foreign-key metadata even though it holds an
    ''' integer id. Nothing here links it to another table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn is the only property whose metadata sets HasDefaultValue to True, so it is the
    ''' only column that declares a default of its own. The class does not fill it in; a new object
    ''' keeps Nothing until a value is assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a nullable int with the same shape as CreatedBy. The class never sets it by
    ''' itself, so updating it on change is the caller's job.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a nullable datetime with the same precision and scale as CreatedOn, but with no
    ''' default value. Any modification stamp must be assigned explicitly by whoever changes the
    ''' record.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
