' Holds one day-end log row as a plain data object, with one nullable private field behind each
' public property. Each property carries an AdDbColumnInfo attribute that records its column name,
' database type, size, nullability and key role, and a data-access layer reads that metadata. The
' class keeps no shared state and performs no checks. Callers may fill it through the full
' constructor or through the setters, in any order.
Imports AdFramework.DataAccess
Imports System.Data.SqlTypes
Imports System.Data

Namespace Model


Public Class b_DayEndLog

#Region "Member Variables"
    ''' <summary>
    ''' Nothing until a value is assigned. The attribute on DayEndLogId marks this column as the
    ''' identity, auto-increment, primary key and read-only, so a freshly built object normally
    ''' leaves it unset.
    ''' </summary>
    Private _DayEndLogId As Nullable(Of Integer)
    ''' <summary>
    ''' The attribute marks this column as not null and as a foreign key to WorkingDateId in
    ''' b_WorkingDate. The field still accepts Nothing, because nothing here enforces that rule.
    ''' </summary>
    Private _WorkingDateId As Nullable(Of Integer)
    ''' <summary>
    ''' The attribute declares a required varchar of size 100. The string is stored as given, with
    ''' no trimming or length check, so a longer or Nothing value passes through this class
    ''' unchanged.
    ''' </summary>
    Private _ActivityName As String
    ''' <summary>
    ''' Its column allows null and has size 25 in the attribute. As with ActivityName, the length is
    ''' not checked here.
    ''' </summary>
    Private _Value As String
    ''' <summary>
    ''' This class never fills CreatedBy, CreatedOn, LastModifiedBy or LastModifiedOn itself. Each
    ''' keeps whatever the caller assigns, including Nothing.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' The lowercase name matches the ColumnName given in the attribute on the sessionnumber
    ''' property exactly.
    ''' </summary>
    Private _sessionnumber As Nullable(Of Integer)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing. The numeric and date fields are Nullable, so they start as
    ''' Nothing rather than 0 or DateTime.MinValue, and an unset value can be told apart from a real
    ''' zero.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field without validation. Passing Nothing for a
    ''' column the attributes mark as not null, such as WorkingDateId or ActivityName, is accepted
    ''' and kept.
    ''' </summary>
    Public Sub New(ByVal dayendlogid As Nullable(Of Integer), ByVal workingdateid As Nullable(Of Integer), ByVal activityname As String, ByVal value As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal sessionnumber As Nullable(Of Integer))
        _DayEndLogId = dayendlogid
        _WorkingDateId = workingdateid
        _ActivityName = activityname
        _Value = value
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _sessionnumber = sessionnumber
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Every attribute in this class uses ColumnOrdinal 0, so the ordinal does not distinguish
    ''' columns and ColumnName is the field that identifies each one.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DayEndLogId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DayEndLogId() As Nullable(Of Integer)
        Get
            Return _DayEndLogId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _DayEndLogId = Value
        End Set
    End Property

    ''' <summary>
    ''' The FkTableName and FkColumnName values here describe the link to b_WorkingDate. Changing
    ''' them alters only this metadata and leaves the stored value untouched.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="WorkingDateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="WorkingDateId", FkTableName:="b_WorkingDate", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property WorkingDateId() As Nullable(Of Integer)
        Get
            Return _WorkingDateId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _WorkingDateId = Value
        End Set
    End Property

    ''' <summary>
    ''' AllowDbNull is False here while the property type is a nullable String, so the not-null rule
    ''' lives only in this metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ActivityName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ActivityName() As String
        Get
            Return _ActivityName
        End Get
        Set(ByVal Value As String)
            _ActivityName = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Value", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal Value As String)
            ' The setter parameter is named Value, like the property, and inside the setter that
            ' name refers to the parameter. This line therefore stores the incoming argument
            ' rather than reading the property.
            _Value = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The provider type is SqlDateTime, which cannot represent dates earlier than
    ''' SqlDateTime.MinValue. A CreatedOn before that limit fits in this Nullable(Of DateTime) but
    ''' not in the declared column type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime metadata as CreatedOn. The value is independent of CreatedOn, and no ordering
    ''' between the two is checked.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable int column with no key or foreign-key role, declared with the same lowercase name
    ''' as the field and property.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="sessionnumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property sessionnumber() As Nullable(Of Integer)
        Get
            Return _sessionnumber
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _sessionnumber = Value
        End Set
    End Property


#End Region


End Class

End Namespace
