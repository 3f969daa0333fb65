' Holds one row of h_PromHistory data as an object whose nine nullable fields back nine
' Overridable properties, one for each database column. Each property carries an AdDbColumnInfo
' attribute that records the column's name, type, size, nullability, key and foreign-key flags,
' which other code can read by reflection. The class has no logic of its own: the constructors and
' setters store what they are given, with no validation or conversion. Because the properties are
' Overridable, a derived class can replace any getter or setter.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports Pelravia.Bank.Dalc

Namespace Model
    Public Class h_PromHistory
        ''' <summary>
        ''' Every field is Nullable, so an unset value is distinct from zero or the minimum date. A
        ''' column the metadata marks AllowDbNull False can still hold Nothing here, because the
        ''' type does not enforce it.
        ''' </summary>
        Private _PromHistoryId As Nullable(Of Int32)
        Private _EmployeeId As Nullable(Of Int32)
        Private _PromDate As Nullable(Of DateTime)
        Private _DesignationId As Nullable(Of Int32)
        Private _StepId As Nullable(Of Int32)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Leaves all nine fields as Nothing, so HasValue is False on each until a setter or the
        ''' other constructor fills it.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are positional in the same order as the fields. Swapping two Int32 arguments,
        ''' such as designationid and stepid, therefore compiles and silently stores each value in
        ''' the other's field. Nothing is accepted for every argument.
        ''' </summary>
        Public Sub New(ByVal promhistoryid As Nullable(Of Int32), ByVal employeeid As Nullable(Of Int32), ByVal promdate As Nullable(Of DateTime), ByVal designationid As Nullable(Of Int32), ByVal stepid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _PromHistoryId = promhistoryid
            _EmployeeId = employeeid
            _PromDate = promdate
            _DesignationId = designationid
            _StepId = stepid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Metadata marks this column as the identity, auto-increment, read-only primary key. The
        ''' property still has a public setter, so the object keeps whatever id is assigned, and a
        ''' new instance returns Nothing here until one is.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PromHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PromHistoryId() As Nullable(Of Int32)
            Get
                Return _PromHistoryId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _PromHistoryId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute links this value to the EmployeeId column of h_Employee. The property only
        ''' stores the number and does not check that a matching row exists.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EmployeeId() As Nullable(Of Int32)
            Get
                Return _EmployeeId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _EmployeeId = value
            End Set
        End Property

        ''' <summary>
        ''' DataType is given as Date, which in Visual Basic is the same type as DateTime. The
        ''' provider type SqlDateTime matches the datetime column named in CoreDbType.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property PromDate() As Nullable(Of DateTime)
            Get
                Return _PromDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _PromDate = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute links this value to DesignationId in g_Designation. Like EmployeeId, it is
        ''' a foreign key the metadata marks AllowDbNull False.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DesignationId", FkTableName:="g_Designation", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DesignationId() As Nullable(Of Int32)
            Get
                Return _DesignationId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _DesignationId = value
            End Set
        End Property

        ''' <summary>
        ''' This is the third foreign key, to StepId in g_Step, also flagged AllowDbNull False. The
        ''' three Int32 foreign-key attributes differ only in their column and table names.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="StepId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="StepId", FkTableName:="g_Step", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property StepId() As Nullable(Of Int32)
            Get
                Return _StepId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _StepId = value
            End Set
        End Property

        ''' <summary>
        ''' From here to the end of the class, the four columns are the only ones whose attribute
        ''' sets AllowDbNull True. An empty value here therefore matches what the metadata allows.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This is the only column whose attribute sets HasDefaultValue True. The property itself
        ''' applies no default, so a new instance still returns Nothing until a value is assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable by metadata like CreatedBy and with no default, so a value with HasValue False
        ''' is a valid state for this property.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Like every other setter in the class, this one stores the value without checks. Nothing
        ''' here ties it to LastModifiedBy, so the two can be set independently of each other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class

End Namespace
