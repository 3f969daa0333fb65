' Holds one row of member-type data as a plain in-memory object, with one Nullable or String
' backing field per column and a public Overridable property over each. Each property carries an
' AdDbColumnInfoAttribute recording column name, database type, size, nullability and key flags.
' Code that reads these attributes through reflection can map the object to and from a table
' without a separate schema. The accessors only store and return values: nothing here validates,
' converts or tracks changes. An instance is built either empty and then filled through the
' setters, or in one step through the ten-argument constructor.
Namespace Model

''' <summary>
''' All state lives in the ten private fields, one per described column. Because every property is
''' Overridable, a derived class can replace how each value is read or written without changing the
''' column metadata attached here.
''' </summary>
Public Class p_SocietyMemberType

    ''' <summary>
    ''' Starts as Nothing and stays Nothing until the setter or the full constructor assigns it. The
    ''' parameterless constructor leaves it unset.
    ''' </summary>
    Private _SocietyMemberTypeId As Nullable(Of Integer)
    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only, so
    ''' its value is meant to come from the database. In this class the property still has a public
    ''' setter and accepts Nothing, and AllowDbNull False is not enforced here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
                           ColumnDescription:="", _
                           ColumnName:="SocietyMemberTypeId", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=4, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=False, _
                           IsIdentity:=True, _
                           IsAutoIncrement:=True, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.Int32), _
                           IsPrimaryKey:=True, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=True, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=10, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                           CoreDbType:="int")> _
    Public Overridable Property SocietyMemberTypeId As Nullable(Of Integer)
        Get
            Return _SocietyMemberTypeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' No range or uniqueness check is made: any value, including Nothing, negative numbers
            ' or a key already used by another instance, is kept and returned unchanged by the
            ' getter.
            _SocietyMemberTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the short code text. Nothing and an empty string are stored as different values and
    ''' neither is turned into the other.
    ''' </summary>
    Private _Code As String
    ''' <summary>
    ''' ColumnSize 10 with CoreDbType varchar describes the column's limit only as metadata. The
    ''' setter below stores a longer string as-is, so an 11-character code stays 11 characters in
    ''' the object. Any length rule has to be met before the row reaches the database.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
                           ColumnDescription:="", _
                           ColumnName:="Code", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=10, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.String), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=255, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                           CoreDbType:="varchar")> _
    Public Overridable Property Code As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the display name. The setter stores it as given, with no trimming or case change.
    ''' </summary>
    Private _Name As String
    ''' <summary>
    ''' ColumnSize 100 is, like the other sizes, descriptive only. AllowDbNull True means Nothing is
    ''' an accepted state for this column as well as for the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
                           ColumnDescription:="", _
                           ColumnName:="Name", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=100, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.String), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=255, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                           CoreDbType:="varchar")> _
    Public Overridable Property Name As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Because the field is Nullable, Nothing and 0 are different states. After SeqNo = 0, HasValue
    ''' is True and Value is 0. After SeqNo = Nothing, HasValue is False and reading Value throws
    ''' InvalidOperationException, so callers should test HasValue or use GetValueOrDefault.
    ''' </summary>
    Private _SeqNo As Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
                           ColumnDescription:="", _
                           ColumnName:="SeqNo", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=4, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.Int32), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=10, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                           CoreDbType:="int")> _
    Public Overridable Property SeqNo As Nullable(Of Integer)
        Get
            Return _SeqNo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SeqNo = value
        End Set
    End Property

    ''' <summary>
    ''' Free-text field. Nothing, empty and whitespace-only strings are all kept exactly as
    ''' assigned.
    ''' </summary>
    Private _Remarks As String
    ''' <summary>
    ''' ColumnSize 255 is the widest text column described in this class. As with Code and Name, the
    ''' length is not checked when the property is set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
                           ColumnDescription:="", _
                           ColumnName:="Remarks", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=255, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.String), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=255, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                           CoreDbType:="varchar")> _
    Public Overridable Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the status number as assigned. No set of permitted values is defined or checked in
    ''' this class, so any Integer or Nothing is accepted.
    ''' </summary>
    Private _Status As Nullable(Of Integer)
    ''' <summary>
    ''' The column metadata has AllowDbNull False, yet the field starts as Nothing after New() and
    ''' the setter accepts Nothing. Code that saves the object receives Nothing here unless a value
    ''' was assigned first.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
                           ColumnDescription:="", _
                           ColumnName:="Status", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=4, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=False, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.Int32), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=10, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                           CoreDbType:="int")> _
    Public Overridable Property Status As Nullable(Of Integer)
        Get
            Return _Status
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy hold user identifiers as plain numbers, and CreatedOn and
    ''' LastModifiedOn hold the matching times. Nothing in this class fills any of the four
    ''' automatically: each keeps whatever the caller sets.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
                           ColumnDescription:="", _
                           ColumnName:="CreatedBy", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=4, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.Int32), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=10, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                           CoreDbType:="int")> _
    Public Overridable Property CreatedBy As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until assigned, regardless of the default recorded in the attribute below.
    ''' </summary>
    Private _CreatedOn As Nullable(Of Date)
    ''' <summary>
    ''' HasDefaultValue True with DefaultValue 0 exists only in the attribute. The backing field is
    ''' not initialised from it, so after New() CreatedOn is Nothing. Any default has to be applied
    ''' by the code that reads the attribute or by the database itself.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
                           ColumnDescription:="", _
                           ColumnName:="CreatedOn", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=8, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.DateTime), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=True, _
                           DefaultValue:=0, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=23, _
                           NumericScale:=3, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                           CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of CreatedBy: setting one does not change the other.
    ''' </summary>
    Private _LastModifiedBy As Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
                           ColumnDescription:="", _
                           ColumnName:="LastModifiedBy", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=4, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.Int32), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=10, _
                           NumericScale:=255, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                           CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike CreatedOn, this column records no default value, so the attribute gives a mapper
    ''' nothing to fall back on when the property is Nothing.
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of Date)
    ''' <summary>
    ''' Precision 23 and scale 3 with CoreDbType datetime describe the database column. The .NET
    ''' Date kept in the field can hold finer time than that and is stored here unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
                           ColumnDescription:="", _
                           ColumnName:="LastModifiedOn", _
                           ColumnOrdinal:=0, _
                           ColumnSize:=8, _
                           IsUnique:=False, _
                           IsKey:=False, _
                           AllowDbNull:=True, _
                           IsIdentity:=False, _
                           IsAutoIncrement:=False, _
                           DataTypeName:=Nothing, _
                           DataType:=GetType(System.DateTime), _
                           IsPrimaryKey:=False, _
                           HasDefaultValue:=False, _
                           DefaultValue:=Nothing, _
                           IsReadOnly:=False, _
                           IsForeignKey:=False, _
                           FkColumnName:=Nothing, _
                           FkTableName:=Nothing, _
                           NumericPrecision:=23, _
                           NumericScale:=3, _
                           ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                           CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every field at its default: Nothing for the six Nullable fields and the four strings.
    ''' This lets an instance be created first and then filled property by property, for example by
    ''' code that maps columns to properties by reflection.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Parameters follow the same order as the property declarations, and several share a type, so
    ''' they are matched purely by position. For example, New(Nothing, "A", "Alpha", 2, Nothing, 1,
    ''' 7, Nothing, Nothing, Nothing) gives SeqNo 2, Status 1 and CreatedBy 7. Swapping the 2 and
    ''' the 1 still compiles and silently yields SeqNo 1 and Status 2, so named arguments are the
    ''' clearer choice at call sites.
    ''' </summary>
    Sub New(ByVal societymembertypeid As Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal seqno As Nullable(Of Integer), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        ' Assigns the backing fields directly rather than going through the properties. An
        ' override of a setter in a derived class therefore does not run during construction, and
        ' values reach the fields without passing through any overriding logic.
        Me._SocietyMemberTypeId = societymembertypeid
        Me._Code = code
        Me._Name = name
        Me._SeqNo = seqno
        Me._Remarks = remarks
        Me._Status = status
        Me._CreatedBy = createdby
        ' Dates are copied in as given. Their Kind is not changed and no conversion to or from UTC
        ' is done here.
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

End Class

End Namespace
