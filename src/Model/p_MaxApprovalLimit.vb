' Holds one row of approval-limit data as a plain object, with a nullable backing field per column
' and column metadata attached to each property through AdDbColumnInfo attributes. Callers either
' build an empty instance and set properties one at a time, or pass all ten values positionally to
' the full constructor. Getters and setters only read and write their fields, so no validation,
' defaults or change tracking happen inside the class. Every property is Overridable, so a
' subclass can intercept reads or writes.
Namespace Model
Public Class p_MaxApprovalLimit
    ''' <summary>
    ''' Leaves every field Nothing, since all value-typed fields are nullable and Remarks is a
    ''' String; the object stays that way until properties are assigned.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are matched by position only, and several neighbours share a type (createdby and
    ''' lastmodifiedby are both Integer?, createdon and lastmodifiedon both Date?), so swapped
    ''' arguments compile without warning and land in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal maxapprovallimitid As Integer?, ByVal committeeid As Integer?, ByVal applicabledate As Date?, ByVal amount As Decimal?, ByVal remarks As String, ByVal status As Integer?, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
        ' Assigned straight to the fields rather than through the properties, so any Overridable
        ' setter in a subclass is bypassed during construction.
        _MaxApprovalLimitId = maxapprovallimitid
        _CommitteeId = committeeid
        _ApplicableDate = applicabledate
        _Amount = amount
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
''' <summary>
''' Summary for the MaxApprovalLimitId property
''' </summary>
<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", columnName:="MaxApprovalLimitId", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=True, isAutoIncrement:=True, dataTypeName:=Nothing, dataType:=GetType(Integer), isPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MaxApprovalLimitId() As Integer?
        Get
            Return _MaxApprovalLimitId
        End Get
        Set(ByVal Value As Integer?)
            ' The setter stores whatever it is given, including Nothing, even though the attribute
            ' marks this column as identity, auto-increment, read-only and primary key.
            _MaxApprovalLimitId = Value
        End Set
    End Property
    ''' <summary>
    ''' Every attribute in the class gives columnOrdinal 0, so column order cannot be taken from
    ''' that value.
    ''' </summary>
    Private _MaxApprovalLimitId As Integer?
    ''' <summary>
    ''' Summary for the CommitteeId property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", columnName:="CommitteeId", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Integer), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CommitteeId", fkTableName:="p_Committee", numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CommitteeId() As Integer?
        Get
            Return _CommitteeId
        End Get
        Set(ByVal Value As Integer?)
            ' Nothing here checks that the value matches an existing committee; the foreign-key
            ' link to p_Committee.CommitteeId exists only as attribute metadata.
            _CommitteeId = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared not-null in the metadata, but Integer? lets the field stay Nothing, as it does
    ''' after the parameterless constructor.
    ''' </summary>
    Private _CommitteeId As Integer?
    ''' <summary>
    ''' Summary for the ApplicableDate property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", columnName:="ApplicableDate", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Date), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ApplicableDate() As Date?
        Get
            Return _ApplicableDate
        End Get
        Set(ByVal Value As Date?)
            ' Stored as given; the attribute declares a SQL datetime column, whose range and
            ' precision are narrower than the .NET Date type.
            _ApplicableDate = Value
        End Set
    End Property
    Private _ApplicableDate As Date?
    ''' <summary>
    ''' Summary for the Amount property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", columnName:="Amount", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Decimal), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=19, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Decimal?
        Get
            Return _Amount
        End Get
        Set(ByVal Value As Decimal?)
            ' Stored unchanged; the attribute maps this value to SQL money, which keeps four
            ' decimal places and a smaller range than Decimal.
            _Amount = Value
        End Set
    End Property
    ''' <summary>
    ''' Like CommitteeId, ApplicableDate and Status, this field can hold Nothing although its
    ''' metadata says allowDbNull False, so callers must supply it before the object is used as a
    ''' complete row.
    ''' </summary>
    Private _Amount As Decimal?
    ''' <summary>
    ''' Summary for the Remarks property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", columnName:="Remarks", columnOrdinal:=0, columnSize:=255, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(String), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=255, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            ' No length check is made here, so a string longer than the 255 declared in the
            ' attribute's columnSize passes through this setter untouched.
            _Remarks = Value
        End Set
    End Property
    ''' <summary>
    ''' One of the fields whose metadata allows null, so Nothing here matches the declared column.
    ''' </summary>
    Private _Remarks As String
    ''' <summary>
    ''' Summary for the Status property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", columnName:="Status", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Integer), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Integer?
        Get
            Return _Status
        End Get
        Set(ByVal Value As Integer?)
            _Status = Value
        End Set
    End Property
    ''' <summary>
    ''' Plain integer code; the class gives no meaning to its values and accepts any Integer or
    ''' Nothing.
    ''' </summary>
    Private _Status As Integer?
    ''' <summary>
    ''' Summary for the CreatedBy property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", columnName:="CreatedBy", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Integer), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Integer?)
            ' Nothing in this class fills the audit fields automatically; CreatedBy, CreatedOn,
            ' LastModifiedBy and LastModifiedOn change only when a caller sets them or passes them
            ' to the full constructor.
            _CreatedBy = Value
        End Set
    End Property
    Private _CreatedBy As Integer?
    ''' <summary>
    ''' Summary for the CreatedOn property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", columnName:="CreatedOn", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Date), isPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Date?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Date?)
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' The only attribute in the class with HasDefaultValue set to True, which pairs this column
    ''' with a declared DefaultValue; the property itself still starts as Nothing.
    ''' </summary>
    Private _CreatedOn As Date?
    ''' <summary>
    ''' Summary for the LastModifiedBy property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", columnName:="LastModifiedBy", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Integer), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Integer?)
            ' Stored as given with no link to LastModifiedOn, so updating one of the pair does not
            ' touch the other.
            _LastModifiedBy = Value
        End Set
    End Property
    Private _LastModifiedBy As Integer?
    ''' <summary>
    ''' Summary for the LastModifiedOn property
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", columnName:="LastModifiedOn", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(Date), isPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Date?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Date?)
            _LastModifiedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Last backing field; like the others it is private and reached only through its Overridable
    ''' property or the full constructor.
    ''' </summary>
    Private _LastModifiedOn As Date?
End Class
End Namespace
