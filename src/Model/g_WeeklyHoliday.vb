' Represents one weekly off day for an organisation element, plus who created and last modified it
' and when, as a plain data object. Every property reads or writes its own private nullable field,
' with no validation or conversion. Each property carries an AdDbColumnInfo attribute describing
' its database column: name, type, size, nullability, key and foreign-key links. Any code that
' maps rows to objects through these attributes depends on that metadata; the class never checks
' it against the stored values. Objects are built either empty and filled through properties, or
' all at once through the seven-argument constructor.
Namespace Model
    Public Class g_WeeklyHoliday
        ''' <summary>
        ''' The numeric and date fields are Nullable, so a value that was never set stays Nothing
        ''' instead of becoming 0 or DateTime.MinValue.
        ''' </summary>
        Private _WeeklyHolidayId As Nullable(Of Int32)
        Private _OrgElementId As Nullable(Of Int32)
        Private _WeeklyOffDay As String
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field Nothing, including WeeklyOffDay, so the non-null columns stay unset
        ''' until their properties are assigned.
        ''' </summary>
        Public Sub New()


        End Sub

        ''' <summary>
        ''' Assigns the arguments strictly by position. Five arguments are Int32? or DateTime?, so
        ''' passing two of the same type in swapped order, such as createdby and lastmodifiedby,
        ''' compiles without any warning.
        ''' </summary>
        Public Sub New(ByVal weeklyholidayid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal weeklyoffday As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _WeeklyHolidayId = weeklyholidayid
            _OrgElementId = orgelementid
            _WeeklyOffDay = weeklyoffday
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub


        ''' <summary>
        ''' The metadata marks this column as primary key, identity, auto-increment and read-only,
        ''' yet the property is still writable and nullable. An object made with the parameterless
        ''' constructor holds Nothing here even though the column disallows nulls. All seven
        ''' properties are Overridable, so a derived class can replace their get and set behaviour.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="WeeklyHolidayId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property [WeeklyHolidayId]() As Nullable(Of Int32)
            Get
                Return _WeeklyHolidayId
            End Get

            Set(ByVal value As Nullable(Of Int32))
                _WeeklyHolidayId = value
            End Set
        End Property
        ''' <summary>
        ''' The metadata declares this column a foreign key to OrgElementId in g_OrgElement and
        ''' non-null. Nothing here checks that the referenced element exists or that a value has
        ''' been set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property [OrgElementId]() As Nullable(Of Int32)
            Get
                Return _OrgElementId
            End Get

            Set(ByVal value As Nullable(Of Int32))
                _OrgElementId = value
            End Set
        End Property
        ''' <summary>
        ''' The metadata describes a non-null varchar of size 10. The setter stores whatever string
        ''' it receives, including Nothing or a string longer than ten characters. Any length or
        ''' format limit must be enforced by the caller or by the database.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="WeeklyOffDay", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> Public Overridable Property [WeeklyOffDay]() As String
            Get
                Return _WeeklyOffDay
            End Get

            Set(ByVal value As String)
                _WeeklyOffDay = value
            End Set
        End Property
        ''' <summary>
        ''' The four audit columns that follow are all marked AllowDbNull True in their metadata, so
        ''' Nothing is a legal value for each of them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property [CreatedBy]() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get

            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property
        ''' <summary>
        ''' Only this column's metadata reports a database default (HasDefaultValue True). The
        ''' property never applies that default itself, so an unset CreatedOn remains Nothing in the
        ''' object.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property [CreatedOn]() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get

            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> Public Overridable Property [LastModifiedBy]() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get

            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike CreatedOn, this column reports no default. The class never refreshes it
        ''' automatically when other properties change, so callers must set it themselves.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> Public Overridable Property [LastModifiedOn]() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get

            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property
    End Class
End Namespace
