' Holds one AgentClientJoint record as an in-memory object made of sixteen private fields. Each
' field is exposed through an overridable property whose getter and setter pass the value straight
' through, with no validation, rounding or change tracking. Each property carries an
' AdDbColumnInfoAttribute that records its column's name, SQL type, size, nullability and key and
' identity flags, but nothing in this class reads those attributes. An instance is filled either
' through the setters one by one or all at once through the sixteen-argument constructor. No
' member depends on another, so properties can be set and read in any order.
Imports AdDataAccessComponent
Namespace Model
''' <summary>
''' None of the members inherited from AdEntity are used in this class body, so all of the class's
''' own state lives in the private fields below.
''' </summary>
Public Class b_AgentClientJoint
    Inherits AdEntity
#Region "  Member Variables  "
    ''' <summary>
    ''' Every value field is Nullable and every String may be Nothing, so Nothing stands for a value
    ''' that is unset or NULL. A freshly constructed object holds Nothing here, because this
    ''' column's attribute marks it as identity and auto-increment.
    ''' </summary>
    Private _AgentClientJointId As Int32?
    ''' <summary>
    ''' This column's attribute sets AllowDbNull to False, but the Int32? type still lets the field
    ''' hold Nothing.
    ''' </summary>
    Private _AgentClientId As Int32?
    Private _Name1 As String
    Private _Name2 As String
    Private _Name3 As String
    Private _AddressId As Int32?
    ''' <summary>
    ''' Boolean? gives three states, True, False and Nothing, even though the matching column's
    ''' attribute sets AllowDbNull to False.
    ''' </summary>
    Private _ValidSignature As Boolean?
    Private _ValidatingAuthority As String
    ''' <summary>
    ''' Kept as a Decimal, while the attribute maps it to a SQL money column.
    ''' </summary>
    Private _AmountRange As Decimal?
    Private _Designation As String
    Private _OccupationCode As Int32?
    Private _Pan As String
    Private _CreatedBy As Int32?
    ''' <summary>
    ''' The audit fields in this block are never filled automatically, so they change only when a
    ''' caller assigns them.
    ''' </summary>
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?
#End Region
#Region "  Constructors  "
    ''' <summary>
    ''' Leaves every field Nothing, including the ones whose columns are marked AllowDbNull False
    ''' (AgentClientId, Name1 and ValidSignature). They stay Nothing until they are set through
    ''' their properties.
    ''' </summary>
    Public Sub New()
    End Sub ' New
    ''' <summary>
    ''' Copies all sixteen arguments into the fields in declaration order, without checks.
    ''' Neighbouring parameters often share a type: name1, name2 and name3 are all String, and
    ''' createdby and lastmodifiedby are both Int32?. Swapping two of them therefore compiles and
    ''' silently stores values under the wrong column. Pass Nothing for any value that is not known
    ''' yet.
    ''' </summary>
    Public Sub New(ByVal agentclientjointid As Int32?, ByVal agentclientid As Int32?, ByVal name1 As String, ByVal name2 As String, ByVal name3 As String, ByVal addressid As Int32?, ByVal validsignature As Boolean?, ByVal validatingauthority As String, ByVal amountrange As Decimal?, ByVal designation As String, ByVal occupationcode As Int32?, ByVal pan As String, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        ' The key is stored exactly as given, even if it is Nothing, so this constructor can build
        ' an object both for an existing row and for one without a key yet.
        _AgentClientJointId = agentclientjointid
        _AgentClientId = agentclientid
        _Name1 = name1
        _Name2 = name2
        _Name3 = name3
        _AddressId = addressid
        _ValidSignature = validsignature
        _ValidatingAuthority = validatingauthority
        _AmountRange = amountrange
        _Designation = designation
        _OccupationCode = occupationcode
        _Pan = pan
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub ' New
#End Region

#Region "  Public Properties  "
    ''' <summary>
    ''' The metadata marks this column as primary key, identity and read-only, yet the setter below
    ''' accepts any value, so these flags are only declared here and not enforced.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentClientJointId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AgentClientJointId() As Int32?
        Get
            ' Copying into a local first gives the same result as returning the field directly,
            ' because Int32? is a value type and the copy shares no state.
            Dim returnValue As Int32? = _AgentClientJointId
            Return returnValue
        End Get
        Set(ByVal value As Int32?)
            ' The assignment replaces the field immediately; nothing here compares the new value
            ' with the old one or records the change.
            _AgentClientJointId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata marks this column as required (AllowDbNull False), but the property accepts
    ''' Nothing without complaint.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AgentClientId() As Int32?
        Get
            Dim returnValue As Int32? = _AgentClientId
            Return returnValue
        End Get
        Set(ByVal value As Int32?)
            _AgentClientId = value
        End Set
    End Property

    ''' <summary>
    ''' This is a required varchar column of size 100. The setter neither trims nor limits length,
    ''' so a 101-character string is stored here unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name1() As [String]
        Get
            Dim returnValue As String = _Name1
            Return returnValue
        End Get
        Set(ByVal value As [String])
            ' An empty string and Nothing are kept as two different values; neither is converted
            ' into the other.
            _Name1 = value
        End Set
    End Property

    ''' <summary>
    ''' This is a nullable varchar column of size 100, the same shape as Name3, so Nothing is an
    ''' expected value here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name2() As [String]
        Get
            Dim returnValue As String = _Name2
            Return returnValue
        End Get
        Set(ByVal value As [String])
            _Name2 = value
        End Set
    End Property

    ''' <summary>
    ''' This column has the same metadata as Name2 apart from its name, and like Name2 it accepts
    ''' Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name3() As [String]
        Get
            Dim returnValue As String = _Name3
            Return returnValue
        End Get
        Set(ByVal value As [String])
            _Name3 = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute declares IsForeignKey False and gives no FkTableName, so this metadata records
    ''' no link to another table.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AddressId() As Int32?
        Get
            Dim returnValue As Int32? = _AddressId
            Return returnValue
        End Get
        Set(ByVal value As Int32?)
            _AddressId = value
        End Set
    End Property

    ''' <summary>
    ''' This is a bit column marked AllowDbNull False. Only True and False are valid column values,
    ''' while the property can also hold Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="ValidSignature", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property ValidSignature() As Boolean?
        Get
            Dim returnValue As Boolean? = _ValidSignature
            Return returnValue
        End Get
        Set(ByVal value As Boolean?)
            _ValidSignature = value
        End Set
    End Property

    ''' <summary>
    ''' This is a nullable varchar column of size 100. Like the other string properties, its value
    ''' is stored without a length check.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ValidatingAuthority", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ValidatingAuthority() As [String]
        Get
            Dim returnValue As String = _ValidatingAuthority
            Return returnValue
        End Get
        Set(ByVal value As [String])
            _ValidatingAuthority = value
        End Set
    End Property

    ''' <summary>
    ''' SQL money keeps four decimal places, while a .NET Decimal can hold more. For example,
    ''' 12.34567 is held here unchanged, even though it has more digits than the column stores; this
    ''' setter does not round.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AmountRange", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property AmountRange() As Decimal?
        Get
            Dim returnValue As Decimal? = _AmountRange
            Return returnValue
        End Get
        Set(ByVal value As Decimal?)
            ' The value is not range-checked, so negative amounts and values beyond what money can
            ' hold are both accepted here.
            _AmountRange = value
        End Set
    End Property

    ''' <summary>
    ''' This is a varchar column of size 50, half the size of the name columns; longer strings are
    ''' still accepted by the setter.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Designation", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Designation() As [String]
        Get
            Dim returnValue As String = _Designation
            Return returnValue
        End Get
        Set(ByVal value As [String])
            _Designation = value
        End Set
    End Property

    ''' <summary>
    ''' This is a nullable int column. Any Int32 is accepted, including zero and negative numbers,
    ''' because no list of codes is checked here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OccupationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OccupationCode() As Int32?
        Get
            Dim returnValue As Int32? = _OccupationCode
            Return returnValue
        End Get
        Set(ByVal value As Int32?)
            _OccupationCode = value
        End Set
    End Property

    ''' <summary>
    ''' This is a varchar column of size 25 that is nullable. The value is kept exactly as assigned,
    ''' with no format or case normalisation.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Pan", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Pan() As [String]
        Get
            Dim returnValue As String = _Pan
            Return returnValue
        End Get
        Set(ByVal value As [String])
            _Pan = value
        End Set
    End Property

    ''' <summary>
    ''' The first of four audit columns, all nullable. Nothing in this class fills them in, so a new
    ''' object has Nothing in each until the caller sets them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Dim returnValue As Int32? = _CreatedBy
            Return returnValue
        End Get
        Set(ByVal value As Int32?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' SQL datetime stores times in steps of about 3.33 ms, which is coarser than .NET DateTime
    ''' ticks. A value set here may therefore come back slightly different after a database round
    ''' trip, so exact comparisons with the original can fail.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Dim returnValue As DateTime? = _CreatedOn
            Return returnValue
        End Get
        Set(ByVal value As DateTime?)
            ' DateTime? carries no time-zone conversion in this setter, so whatever Kind the
            ' caller's value has is stored as is.
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' This is a nullable int column, paired with LastModifiedOn. Setting one of the pair does not
    ''' update the other.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Dim returnValue As Int32? = _LastModifiedBy
            Return returnValue
        End Get
        Set(ByVal value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This uses the same datetime mapping as CreatedOn (precision 23, scale 3), so the same
    ''' rounding applies when the value is stored in the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Dim returnValue As DateTime? = _LastModifiedOn
            Return returnValue
        End Get
        Set(ByVal value As DateTime?)
            ' As with every other property, assigning Nothing clears the field rather than being
            ' ignored.
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class ' End Class
End Namespace ' Pelravia.Bank.Model
