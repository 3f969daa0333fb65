' Holds one meeting-frequency record as plain in-memory state. Each value lives in a private
' nullable backing field, exposed through an overridable property that reads and writes it
' unchanged. Every property carries an AdDbColumnInfoAttribute describing the database column it
' maps to, so code that reads those attributes by reflection can map rows or build commands
' without separate configuration. Instances are filled either through the parameterless
' constructor followed by property sets, or all at once through the ten-argument constructor;
' neither path validates or converts any value.
Namespace Model
Public Class p_MeetingFrequency

    ''' <summary>
    ''' Every value field is Nullable so an instance can represent "not set yet", for example a new
    ''' record whose identity key has not been generated. This holds even for columns whose
    ''' attribute says AllowDbNull is False, because nothing in this class checks those flags.
    ''' </summary>
    Private _MeetingFrequencyId As Nullable(Of Int32)
    Private _CommitteeId As Nullable(Of Int32)
    Private _ApplicableDate As Nullable(Of DateTime)
    Private _Frequency As Nullable(Of Decimal)
    Private _Remarks As String
    Private _Status As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves every field as Nothing, with HasValue False for the nullable fields. This suits code
    ''' that creates the object first and assigns properties afterwards.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field in declaration order, so callers must pass values
    ''' positionally in that order. Swapping two Int32? arguments such as createdby and
    ''' lastmodifiedby compiles without error but stores them in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal meetingfrequencyid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal applicabledate As Nullable(Of DateTime), ByVal frequency As Nullable(Of Decimal), ByVal remarks As String, ByVal status As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        _MeetingFrequencyId = meetingfrequencyid
        _CommitteeId = committeeid
        _ApplicableDate = applicabledate
        _Frequency = frequency
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The column metadata marks this as identity, auto-increment, primary key and read-only, so
    ''' the value is expected to come from the database. The setter still accepts any value, which
    ''' lets a loader copy the generated key back onto the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MeetingFrequencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MeetingFrequencyId() As Nullable(Of Int32)
        Get
            Return _MeetingFrequencyId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _MeetingFrequencyId = Value
        End Set
    End Property

    ''' <summary>
    ''' The metadata marks this as a foreign key whose FkTableName and FkColumnName point at the
    ''' CommitteeId column of p_Committee, so a valid value is an existing committee key.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CommitteeId", FkTableName:="p_Committee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CommitteeId() As Nullable(Of Int32)
        Get
            Return _CommitteeId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CommitteeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to a non-null SQL datetime column. The attribute is only metadata, so a Nothing value
    ''' here is passed on unchanged to whatever code persists the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ApplicableDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ApplicableDate() As Nullable(Of DateTime)
        Get
            Return _ApplicableDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _ApplicableDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The metadata gives a numeric column with precision 3 and scale 2, meaning one digit before
    ''' the decimal point and two after. For example, 1.5 is stored as 1.50 and the largest
    ''' magnitude is 9.99, so a value such as 12 fits the Decimal property but not the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Frequency", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=3, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
    Public Overridable Property Frequency() As Nullable(Of Decimal)
        Get
            Return _Frequency
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Frequency = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the only reference-type field, so its empty state is Nothing rather than a Nullable
    ''' without a value. The metadata describes a nullable varchar column of size 255.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to a non-null int column; this class assigns no meaning to its values and sets no
    ''' default.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Int32)
        Get
            Return _Status
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Together with Remarks, this and the three audit columns after it are the only ones whose
    ''' metadata allows database nulls, so they may legitimately stay Nothing when saved.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike every other column here, CreatedOn's metadata sets HasDefaultValue to True,
    ''' indicating the column has a database default that persisting code can rely on when the value
    ''' is unset. The property itself has no default and stays Nothing until assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn are independent fields. Nothing in this class keeps them
    ''' in step with each other or with CreatedBy and CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' As with the other datetime columns, the metadata gives precision 23 and scale 3, matching
    ''' SQL datetime, which stores time to milliseconds.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
