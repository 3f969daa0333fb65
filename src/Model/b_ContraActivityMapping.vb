' Holds one row that links an account head to a contra account head and to a profit-and-loss
' account head. It also carries a description, a short parameter string and created/modified audit
' fields. Each property sits on a private backing field and carries an AdDbColumnInfoAttribute
' describing its column: name, database type, size, nullability, key and identity flags, and
' foreign-key target. An instance can be built with the empty constructor and then filled property
' by property, or filled in one call with the ten-argument constructor. Every property is
' Overridable, so a derived class can replace any getter or setter.
Imports AdDataAccessComponent
Namespace Model
''' <summary>
''' Plain state holder: no method here validates values, cross-checks fields or talks to a database.
''' </summary>
Public Class b_ContraActivityMapping
    ''' <summary>
    ''' Every integer and date field is Nullable, so each can hold Nothing independently. The key
    ''' field is Nullable even though its column's attribute sets AllowDbNull to False.
    ''' </summary>
    Private _ContraActivityMappingId As System.Nullable(Of Integer)
    Private _AccountHeadId As System.Nullable(Of Integer)
    Private _ContraAccountHeadId As System.Nullable(Of Integer)
    Private _ProfitLossAccountHeadId As System.Nullable(Of Integer)
    Private _Description As String
    Private _Param1 As String
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Leaves all ten fields at Nothing. Code that creates an instance first and assigns properties
    ''' afterwards depends on this constructor existing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field with no checks. Four arguments are Nullable(Of
    ''' Integer), and the three account-head ids sit next to each other. Passing them in the wrong
    ''' order therefore still compiles and silently stores the ids in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal contraactivitymappingid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal contraaccountheadid As System.Nullable(Of Integer), ByVal profitlossaccountheadid As System.Nullable(Of Integer), ByVal description As String, ByVal param1 As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _ContraActivityMappingId = contraactivitymappingid
        _AccountHeadId = accountheadid
        _ContraAccountHeadId = contraaccountheadid
        _ProfitLossAccountHeadId = profitlossaccountheadid
        _Description = description
        _Param1 = param1
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment and read-only, with
    ''' nulls not allowed. The setter below still accepts any value, including Nothing, so keeping
    ''' it consistent is left to callers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ContraActivityMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ContraActivityMappingId() As System.Nullable(Of Integer)
        Get
            ' Returns the stored value unchanged; Nothing here means no id has been assigned to
            ' this instance.
            Dim result As System.Nullable(Of Integer) = _ContraActivityMappingId
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ContraActivityMappingId = value
        End Set
    End Property
    ''' <summary>
    ''' References AccountHeadId in g_AccountHead; the column allows nulls, so Nothing is a valid
    ''' stored value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
        Get
            Dim result As System.Nullable(Of Integer) = _AccountHeadId
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountHeadId = value
        End Set
    End Property
    ''' <summary>
    ''' Points at the same table and column as AccountHeadId. Nothing here prevents the two ids from
    ''' being equal, for example both set to 7.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ContraAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ContraAccountHeadId() As System.Nullable(Of Integer)
        Get
            Dim result As System.Nullable(Of Integer) = _ContraAccountHeadId
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ContraAccountHeadId = value
        End Set
    End Property
    ''' <summary>
    ''' This is the third foreign key into g_AccountHead.AccountHeadId. Setting it has no effect on
    ''' AccountHeadId or ContraAccountHeadId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ProfitLossAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ProfitLossAccountHeadId() As System.Nullable(Of Integer)
        Get
            Dim result As System.Nullable(Of Integer) = _ProfitLossAccountHeadId
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ProfitLossAccountHeadId = value
        End Set
    End Property
    ''' <summary>
    ''' The attribute declares a varchar column of size 100, but the setter neither trims nor checks
    ''' length. A 150-character string is stored here in full, and whatever handles the column size
    ''' happens outside this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Description() As String
        Get
            Dim result As String = _Description
            Return result
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a varchar of size 10, a much tighter limit than Description. Like the other
    ''' setters, it keeps whatever string it is given, including Nothing or an empty string.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param1", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Param1() As String
        Get
            Dim result As String = _Param1
            Return result
        End Get
        Set(ByVal value As String)
            _Param1 = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the account-head ids, CreatedBy is not marked as a foreign key. It is a plain
    ''' nullable int in the metadata, and nothing in this class fills it automatically.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Dim result As System.Nullable(Of Integer) = _CreatedBy
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Recorded as a datetime column with NumericScale 3. The setter stores the full DateTime as
    ''' given and does no rounding of its own.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Dim result As System.Nullable(Of DateTime) = _CreatedOn
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' Assigning CreatedOn does not touch LastModifiedOn or any other audit field; each
            ' audit field is set independently.
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Like CreatedBy, carries no foreign-key metadata. It only changes when a caller assigns it;
    ''' changing other properties does not update it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Dim result As System.Nullable(Of Integer) = _LastModifiedBy
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Paired with LastModifiedBy, but the two are stored separately. Setting one never sets the
    ''' other, so callers must assign both to keep them consistent.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Dim result As System.Nullable(Of DateTime) = _LastModifiedOn
            Return result
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' The last setter in the class; like every other setter here, it overwrites the field
            ' with no side effects.
            _LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
