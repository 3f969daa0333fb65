' Holds one training nomination row as a plain in-memory object: twelve private fields, each
' exposed through a property whose AdDbColumnInfo attribute records the matching column's name,
' database type, size, nullability and key or foreign-key link. The class has no logic of its own.
' The attributes are metadata for whatever code reads them, and nothing here checks a value
' against them. An instance is filled either one property at a time or all at once through the
' twelve-argument constructor, which writes the same backing fields.
Imports Pelravia.EnterpriseFramework.Base
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. The backing
''' fields stay private and are reached only through these properties or the constructor.
''' </summary>
Public Class t_TrainingNomination
#Region "Public Properties"

    ''' <summary>
    ''' Each value-typed field is wrapped in Nullable so that an integer, boolean, date or money
    ''' column can hold no value. Readers must check HasValue before using .Value, or they get an
    ''' exception on an unset field.
    ''' </summary>
    Private _TrainingNominationId As Nullable(Of Integer)
    Private _TrainingScheduleId As Nullable(Of Integer)
    Private _CourseApplicationId As Nullable(Of Integer)
    Private _EmployeeId As Nullable(Of Integer)
    ''' <summary>
    ''' Three states are possible here: True, False, or Nothing when the column value is null.
    ''' </summary>
    Private _IsCompleted As Nullable(Of Boolean)
    ''' <summary>
    ''' The string is stored exactly as given. No length limit is applied here, even though the
    ''' attribute records a column size of 255.
    ''' </summary>
    Private _Remarks As String
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' PerDiem and Transport use Decimal for columns that the attributes describe as SQL money.
    ''' </summary>
    Private _PerDiem As Nullable(Of Decimal)
    Private _Transport As Nullable(Of Decimal)

    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment and read-only. Even
    ''' so, the property is Nullable and has a public setter, so an object holds Nothing here until
    ''' something assigns it, for example straight after the parameterless constructor.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TrainingNominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property TrainingNominationId() As Nullable(Of Integer)
        Get
            Return _TrainingNominationId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _TrainingNominationId = Value
        End Set
    End Property
    ''' <summary>
    ''' The attribute records AllowDbNull False and a foreign key to TrainingScheduleId in
    ''' t_TrainingSchedule. The property still accepts Nothing, so nothing in this class stops an
    ''' unset schedule id from reaching code that writes the row.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TrainingScheduleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TrainingScheduleId", FkTableName:="t_TrainingSchedule", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property TrainingScheduleId() As Nullable(Of Integer)
        Get
            Return _TrainingScheduleId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _TrainingScheduleId = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the schedule and employee links, this foreign key to t_CourseApplication is marked as
    ''' allowing null. Nothing here therefore matches the recorded column rule for a nomination that
    ''' has no course application.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CourseApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CourseApplicationId", FkTableName:="t_CourseApplication", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CourseApplicationId() As Nullable(Of Integer)
        Get
            Return _CourseApplicationId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CourseApplicationId = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a foreign key to h_Employee, marked not-null in the attribute just like
    ''' TrainingScheduleId. As with that property, the Nullable type means an unset value is only
    ''' caught, if at all, outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property EmployeeId() As Nullable(Of Integer)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _EmployeeId = Value
        End Set
    End Property
    ''' <summary>
    ''' This bit column maps to Nullable(Of Boolean). Code that treats Nothing as False must do so
    ''' explicitly, because If(IsCompleted, False) and IsCompleted.Value behave differently on null.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsCompleted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> Public Overridable Property IsCompleted() As Nullable(Of Boolean)
        Get
            Return _IsCompleted
        End Get
        Set(ByVal Value As Nullable(Of Boolean))
            _IsCompleted = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a varchar column of size 255 that allows null. Both Nothing and an empty string can
    ''' be stored in the field, and this class does not tell them apart.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are plain values that callers set.
    ''' No code in this class stamps a user or a time onto them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Of all the attributes, only this one has HasDefaultValue True. The attribute assigns
    ''' nothing, though, so the field still starts as Nothing in a new object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Decimal can hold more fractional digits than a money column's four. A value such as 12.34567
    ''' may therefore not come back from the database exactly as it was set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="PerDiem", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> Public Overridable Property PerDiem() As Nullable(Of Decimal)
        Get
            Return _PerDiem
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _PerDiem = Value
        End Set
    End Property
    ''' <summary>
    ''' This uses the same money mapping as PerDiem, and the same rounding caveat applies to values
    ''' with more than four decimal places.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Transport", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> Public Overridable Property Transport() As Nullable(Of Decimal)
        Get
            Return _Transport
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Transport = Value
        End Set
    End Property


#End Region
#Region "Constructor"
    ''' <summary>
    ''' This constructor leaves every field Nothing. It is meant for building an object one property
    ''' at a time.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are taken in column order: nomination id, schedule id, course application id,
    ''' employee id, completed flag, remarks, created by and on, modified by and on, per diem,
    ''' transport. Several parameters share the type Nullable(Of Integer), so swapping two of them,
    ''' such as the schedule and employee ids, still compiles.
    ''' </summary>
    Public Sub New(ByVal trainingnominationid As Nullable(Of Integer), ByVal trainingscheduleid As Nullable(Of Integer), ByVal courseapplicationid As Nullable(Of Integer), ByVal employeeid As Nullable(Of Integer), ByVal iscompleted As Nullable(Of Boolean), ByVal remarks As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal perdiem As Nullable(Of Decimal), ByVal transport As Nullable(Of Decimal))
        ' Fields are assigned directly rather than through the properties. As a result, a setter
        ' overridden in a derived class does not run for values passed to this constructor.
        _TrainingNominationId = trainingnominationid
        _TrainingScheduleId = trainingscheduleid
        _CourseApplicationId = courseapplicationid
        _EmployeeId = employeeid
        _IsCompleted = iscompleted
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PerDiem = perdiem
        _Transport = transport
    End Sub

#End Region
End Class
End Namespace
