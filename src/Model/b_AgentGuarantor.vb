' Holds one agent guarantor record in memory as a plain data object: a guarantor name, an agent id
' and an address id, plus who created and last changed the record and when. Each value sits in a
' private nullable field exposed through an Overridable property. Each property carries an
' AdDbColumnInfo attribute whose arguments record that value's column name, database type, size,
' nullability and key flags. The class reads none of these attributes and checks no value, so any
' combination can be set, in any order.
Namespace Model

''' <summary>
''' Every property is Public Overridable, so a derived class can replace any getter or setter. The
''' full constructor assigns the backing fields directly rather than going through the properties,
''' so such overrides are bypassed during construction.
''' </summary>
Public Class b_AgentGuarantor

#Region " Public Constructors "

    ''' <summary>
    ''' Leaves every field at Nothing, so each Nullable property reports HasValue = False and
    ''' GuarantorName is Nothing until it is set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the eight arguments into their backing fields in the order given, with no checks.
    ''' Callers may pass Nothing for any of them, including AgentGuarantorId, whose attribute marks
    ''' it as an identity, read-only column.
    ''' </summary>
    Public Sub New(ByVal agentguarantorid As System.Nullable(Of Integer),ByVal agentid As System.Nullable(Of Integer),ByVal guarantorname As String,ByVal addressid As System.Nullable(Of Integer),ByVal createdby As System.Nullable(Of Integer),ByVal createdon As System.Nullable(Of System.DateTime),ByVal lastmodifiedby As System.Nullable(Of Integer),ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
        _AgentGuarantorId = agentguarantorid
        _AgentId = agentid
        _GuarantorName = guarantorname
        _AddressId = addressid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Public Instance Properties "

    ''' <summary>
    ''' Record key: its attribute is the only one here with IsPrimaryKey, IsIdentity,
    ''' IsAutoIncrement and IsReadOnly set to True, yet the setter still accepts any value.
    ''' </summary>
    Private _AgentGuarantorId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentGuarantorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AgentGuarantorId() As System.Nullable(Of Integer)
        Get
            Return _AgentGuarantorId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AgentGuarantorId = Value
        End Set
    End Property

    Private _AgentId As System.Nullable(Of Integer)
    ''' <summary>
    ''' AgentId, GuarantorName and AddressId are the three values whose attributes set AllowDbNull
    ''' to False. The class does not stop them from being Nothing, so the metadata, not the code, is
    ''' what requires them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AgentId() As System.Nullable(Of Integer)
        Get
            Return _AgentId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AgentId = Value
        End Set
    End Property

    Private _GuarantorName As String
    ''' <summary>
    ''' ColumnSize 100 with CoreDbType varchar describes the column width; the setter neither trims
    ''' nor truncates, so a longer name is held here unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="GuarantorName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property GuarantorName() As String
        Get
            Return _GuarantorName
        End Get
        Set(ByVal Value As String)
            _GuarantorName = Value
        End Set
    End Property

    Private _AddressId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Refers to an address by integer id only: IsForeignKey is False and FkTableName is Nothing,
    ''' so the attribute records no link to another table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AddressId() As System.Nullable(Of Integer)
        Get
            Return _AddressId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AddressId = Value
        End Set
    End Property

    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are the only values whose attributes
    ''' allow database nulls, so leaving any of them as Nothing agrees with their metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    Private _CreatedOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' The metadata names SqlDateTime as the provider type, which has a narrower range and coarser
    ''' precision than System.DateTime; this property stores the value without adjusting it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            _CreatedOn = Value
        End Set
    End Property

    Private _LastModifiedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' The setter only stores the value. Nothing here updates LastModifiedBy and LastModifiedOn
    ''' together, so whoever changes the record must set both.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' Like CreatedOn, this timestamp is not compared with any other value, so a LastModifiedOn
    ''' earlier than CreatedOn is accepted.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class

End Namespace
