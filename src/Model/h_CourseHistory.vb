' Holds one row of course history as a plain data object: which employee took which course,
' optionally through which training nomination, when it ran, where, and who created and last
' changed the row. Each value sits in a private field that starts as Nothing and is read and
' written through an Overridable property with no logic of its own. Every property carries an
' AdDbColumnInfoAttribute describing its matching database column, so code that reflects over the
' class can map it to a table. Instances are built either empty and filled property by property,
' or in one step through the twelve-argument constructor.
Imports System
Imports System.Data.SqlTypes

Namespace Model
''' <summary>
''' Value types are wrapped in System.Nullable so every column can represent an unset value,
''' including columns the metadata marks as not nullable. Nothing here means not yet assigned. Each
''' setter only stores its value, so the class itself never checks that required columns are filled.
''' </summary>
Public Class h_CourseHistory
#Region "Model Properties"

    ''' <summary>
    ''' Each property below has the same shape: a private backing field initialised to Nothing, then
    ''' the attribute, then a property that returns and stores that field unchanged.
    ''' </summary>
    Private _CourseHistoryId As System.Nullable(Of Integer)= Nothing
    ''' <summary>
    ''' The metadata marks this column as the identity primary key, auto-incremented and read-only,
    ''' so its value is expected to come from the database. The property still accepts any value
    ''' through its setter and through the full constructor.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CourseHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CourseHistoryId() As System.Nullable(Of Integer)
        Get
            Return _CourseHistoryId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Overridable lets a derived class replace this setter. The full constructor writes
            ' the field directly and would not run such an override.
            _CourseHistoryId = value
        End Set
    End Property


    Private _EmployeeId As System.Nullable(Of Integer)= Nothing
    ''' <summary>
    ''' Foreign key to EmployeeId in h_Employee. It is declared with AllowDbNull False, so the
    ''' column metadata expects a value even though the field starts as Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _EmployeeId = value
        End Set
    End Property


    Private _CourseId As System.Nullable(Of Integer)= Nothing
    ''' <summary>
    ''' Foreign key to CourseId in t_Course. Like EmployeeId, the metadata disallows a null column
    ''' while the property starts unset.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CourseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CourseId", FkTableName:="t_Course", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CourseId() As System.Nullable(Of Integer)
        Get
            Return _CourseId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CourseId = value
        End Set
    End Property


    Private _TrainingNominationId As System.Nullable(Of Integer)= Nothing
    ''' <summary>
    ''' This foreign key to t_TrainingNomination allows a null column, unlike the employee and
    ''' course keys. A history entry can therefore exist without a nomination, and Nothing is a
    ''' valid stored state here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TrainingNominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TrainingNominationId", FkTableName:="t_TrainingNomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TrainingNominationId() As System.Nullable(Of Integer)
        Get
            Return _TrainingNominationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _TrainingNominationId = value
        End Set
    End Property


    Private _StartDate As System.Nullable(Of Date)= Nothing
    ''' <summary>
    ''' Mapped to a SQL datetime through SqlDateTime, which only covers 1 January 1753 to 31
    ''' December 9999. A value such as Date.MinValue (year 1) therefore fits the property but not
    ''' this column type. Precision 23 and scale 3 describe datetime storage, which rounds times to
    ''' increments of .000, .003 or .007 seconds.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="StartDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property StartDate() As System.Nullable(Of Date)
        Get
            Return _StartDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _StartDate = value
        End Set
    End Property


    Private _EndDate As System.Nullable(Of Date)= Nothing
    ''' <summary>
    ''' Same datetime mapping and range as StartDate, and also declared not nullable. The class
    ''' stores the two dates independently and does not relate one to the other.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="EndDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property EndDate() As System.Nullable(Of Date)
        Get
            Return _EndDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _EndDate = value
        End Set
    End Property


    Private _Venue As String= Nothing
    ''' <summary>
    ''' A varchar of size 255 with nulls allowed. The setter stores any string as given and does not
    ''' trim it or check it against the 255 size in the metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Venue", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Venue() As String
        Get
            Return _Venue
        End Get
        Set(ByVal value As String)
            _Venue = value
        End Set
    End Property


    Private _Remarks As String= Nothing
    ''' <summary>
    ''' Same varchar mapping as Venue: nullable, size 255, stored exactly as assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property


    Private _CreatedBy As System.Nullable(Of Integer)= Nothing
    ''' <summary>
    ''' Holds a user id as an integer. Unlike EmployeeId, the metadata does not mark it as a foreign
    ''' key, so no referenced table is recorded for it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property


    Private _CreatedOn As System.Nullable(Of Date)= Nothing
    ''' <summary>
    ''' The metadata flags a default value for this column, but the field still starts as Nothing.
    ''' An object built with the parameterless constructor therefore carries no creation time of its
    ''' own.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property


    Private _LastModifiedBy As System.Nullable(Of Integer)= Nothing
    ''' <summary>
    ''' Paired with LastModifiedOn. Neither is set automatically when another property changes,
    ''' since every setter only stores its own field.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property


    Private _LastModifiedOn As System.Nullable(Of Date)= Nothing
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property


#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves all twelve fields at Nothing; callers fill the properties one by one afterwards.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and follow the order of the property declarations above. The first
    ''' four are all Nullable(Of Integer), so swapping employeeid and courseid, for example,
    ''' compiles and silently stores each id in the other's field. The same risk applies to the
    ''' createdby and lastmodifiedby pair and to the four date arguments.
    ''' </summary>
    Public Sub New(ByVal coursehistoryid As System.Nullable(Of Integer), ByVal employeeid As System.Nullable(Of Integer), ByVal courseid As System.Nullable(Of Integer), ByVal trainingnominationid As System.Nullable(Of Integer), ByVal startdate As System.Nullable(Of Date), ByVal enddate As System.Nullable(Of Date), ByVal venue As String, ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        ' Assigns the backing fields rather than the properties, so setters overridden in a
        ' derived class are not run during construction. The identity key is taken exactly as
        ' passed, Nothing included.
        _CourseHistoryId = coursehistoryid
        _EmployeeId = employeeid
        _CourseId = courseid
        _TrainingNominationId = trainingnominationid
        _StartDate = startdate
        _EndDate = enddate
        _Venue = venue
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

End Class
End Namespace
