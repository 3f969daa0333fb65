' Holds one row of a working-date table as an entity that derives from AdEntity. The row has the
' date itself, a day-end flag and a force-day-end flag, and three sessions that each carry a
' closed flag, a closing user id and a closing time, plus audit fields and an organisation element
' id. Values come in through the property setters one at a time, or all at once through the
' eighteen-argument constructor, and go out through the getters. Each property carries an
' AdDbColumnInfoAttribute that gives its column name, database type, size, nullability and key
' role to any code that reads that attribute. No member checks, converts or derives a value, and
' no member depends on another, so calls may come in any order.
Imports System
Imports Pelravia.Bank.Model

Namespace Model

Public Class b_WorkingDate 
    Inherits AdEntity

#Region "Member Declarations"
    
    ''' <summary>
    ''' Every field is Nullable, so Nothing marks a value that is unset or null in the database. It
    ''' is not a default such as 0, False or DateTime.MinValue, and the parameterless constructor
    ''' leaves every field at Nothing.
    ''' </summary>
    Private _WorkingDateId As Nullable(Of Integer)
    Private _WorkingDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Holds True or False. The column description maps 0 to N and 1 to Y, and the column declares
    ''' a default of 0, but on a new instance this field starts as Nothing, not False.
    ''' </summary>
    Private _DayEndFlag As Nullable(Of Boolean)
    ''' <summary>
    ''' Session1 to Session3 each have a flag, a ClosedBy user id and a closed-at time. These are
    ''' separate fields, and nothing here links a session's flag to its user or its time.
    ''' </summary>
    Private _Session1 As Nullable(Of Boolean)
    Private _Session1ClosedBy As Nullable(Of Integer)
    Private _Session2 As Nullable(Of Boolean)
    Private _Session2ClosedBy As Nullable(Of Integer)
    Private _Session3 As Nullable(Of Boolean)
    Private _Session3ClosedBy As Nullable(Of Integer)
    ''' <summary>
    ''' This flag is kept apart from _DayEndFlag; setting one never changes the other.
    ''' </summary>
    Private _ForceDayEnd As Nullable(Of Boolean)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' The closed-at fields come after the audit fields, with Session3 first. The full constructor
    ''' takes its arguments in this same order rather than grouped by session.
    ''' </summary>
    Private _Session3ClosedAt As Nullable(Of DateTime)
    ''' <summary>
    ''' This field, its property and its ColumnName are spelled in lower case, unlike the Session3
    ''' equivalent. Visual Basic names ignore case, so code that writes Session1ClosedAt still
    ''' reaches this property.
    ''' </summary>
    Private _session1closedat As Nullable(Of DateTime)
    Private _session2closedat As Nullable(Of DateTime)
    ''' <summary>
    ''' The attribute gives this nullable column no description and no foreign-key link.
    ''' </summary>
    Private _OrgElementId As Nullable(Of Integer)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Builds an empty entity whose fields are all Nothing, including WorkingDateId, until the
    ''' setters fill them.
    ''' </summary>
    Public Sub New()
     End Sub
    ''' <summary>
    ''' Copies each argument into its field with no checks, so Nothing stays Nothing. The arguments
    ''' are positional and follow field order, which puts the closed-at times after lastmodifiedon
    ''' in the order 3, 1, 2. For example, a caller who passes session 1's time as the fifteenth
    ''' argument stores it in Session3ClosedAt. Named arguments such as session1closedat:= avoid
    ''' that mismatch.
    ''' </summary>
    Public Sub New(ByVal workingdateid As Nullable(Of Integer), ByVal workingdate As Nullable(Of DateTime), ByVal dayendflag As Nullable(Of Boolean), ByVal session1 As Nullable(Of Boolean), ByVal session1closedby As Nullable(Of Integer), ByVal session2 As Nullable(Of Boolean), ByVal session2closedby As Nullable(Of Integer), ByVal session3 As Nullable(Of Boolean), ByVal session3closedby As Nullable(Of Integer), ByVal forcedayend As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal session3closedat As Nullable(Of DateTime), ByVal session1closedat As Nullable(Of DateTime), ByVal session2closedat As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer))
        ' The key is taken like any other value. The attribute marks this column as identity and
        ' read-only, but this constructor still stores whatever it is given.
        _WorkingDateId = workingdateid
        _WorkingDate = workingdate
        _DayEndFlag = dayendflag
        _Session1 = session1
        _Session1ClosedBy = session1closedby
        _Session2 = session2
        _Session2ClosedBy = session2closedby
        _Session3 = session3
        _Session3ClosedBy = session3closedby
        _ForceDayEnd = forcedayend
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        ' Each closed-at argument goes to the field with the same session number, whatever
        ' position it holds in the argument list.
        _Session3ClosedAt = session3closedat
        _session1closedat = session1closedat
        _session2closedat = session2closedat
        _OrgElementId = orgelementid
     End Sub
#End Region

#Region "Public Properties"
    
    '''<summary>
    '''Primary Key
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Primary Key", ColumnName:="WorkingDateId", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property WorkingDateId() As Nullable(Of Integer)
        Get
            ' Returns Nothing until a key is set. The attribute marks this column as primary key,
            ' identity and auto-increment, with AllowDbNull set to False.
            Return _WorkingDateId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' This setter does no check of its own and stores any value, Nothing included,
            ' whatever the attribute's IsReadOnly says.
            _WorkingDateId = value
        End Set
    End Property
    
    '''<summary>
    '''Working Date
    '''Column Size     : 8
    '''Oracle Db Type  : DATE
    '''MS SQL Db Type  : datetime
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Working Date", ColumnName:="WorkingDate", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=23, numericScale:=3, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property WorkingDate() As Nullable(Of DateTime)
        Get
            ' The attribute sets AllowDbNull to False for this column, yet the property returns
            ' Nothing until a date is set. Test HasValue before reading Value, because Value on an
            ' empty Nullable throws InvalidOperationException.
            Return _WorkingDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the full DateTime as given. Nothing here cuts off the time of day, so two
            ' values for the same calendar day can still differ.
            _WorkingDate = value
        End Set
    End Property
    
    '''<summary>
    '''Column Size     : 1
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : bit
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="0=N,1=Y", ColumnName:="DayEndFlag", ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, hasDefaultValue:=True, defaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=255, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
    Public Overridable Property DayEndFlag() As Nullable(Of Boolean)
        Get
            ' Returns Nothing, not False, on a new instance. GetValueOrDefault() gives False in
            ' that case, which matches the column default of 0.
            Return _DayEndFlag
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Stores the value as given, so assigning Nothing here overrides the column default as
            ' far as this object is concerned.
            _DayEndFlag = value
        End Set
    End Property
    
    '''<summary>
    '''Session End 1=Y or 0= N
    '''Column Size     : 1
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : bit
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="Session End 1=Y or 0= N", ColumnName:="Session1", ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=255, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
    Public Overridable Property Session1() As Nullable(Of Boolean)
        Get
            ' Nothing, False and True are three distinct states, since this column allows null.
            ' Code that only tests for True treats Nothing and False alike.
            Return _Session1
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Setting this flag leaves Session1ClosedBy and session1closedat unchanged; callers
            ' must set them themselves.
            _Session1 = value
        End Set
    End Property
    
    '''<summary>
    '''User Id
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="User Id", ColumnName:="Session1ClosedBy", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property Session1ClosedBy() As Nullable(Of Integer)
        Get
            ' Holds a user id, as the column description says. It is stored apart from the
            ' Session1 flag and can hold a value while that flag is Nothing or False.
            Return _Session1ClosedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores any integer or Nothing without checking it against a user table; the
            ' attribute marks no foreign key.
            _Session1ClosedBy = value
        End Set
    End Property
    
    '''<summary>
    '''Session End 1=Y or 0= N
    '''Column Size     : 1
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : bit
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="Session End 1=Y or 0= N", ColumnName:="Session2", ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=255, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
    Public Overridable Property Session2() As Nullable(Of Boolean)
        Get
            ' Works the same way as Session1: a three-state flag whose column allows null.
            Return _Session2
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Changes only this flag; Session2ClosedBy and session2closedat must be set
            ' separately.
            _Session2 = value
        End Set
    End Property
    
    '''<summary>
    '''User Id
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="User Id", ColumnName:="Session2ClosedBy", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property Session2ClosedBy() As Nullable(Of Integer)
        Get
            ' User id for session 2, independent of the Session2 flag in the same way as
            ' Session1ClosedBy.
            Return _Session2ClosedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores any value as given, with no link check.
            _Session2ClosedBy = value
        End Set
    End Property
    
    '''<summary>
    '''Session End 1=Y or 0= N
    '''Column Size     : 1
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : bit
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="Session End 1=Y or 0= N", ColumnName:="Session3", ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=255, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
    Public Overridable Property Session3() As Nullable(Of Boolean)
        Get
            ' Session 3's three-state flag. Nothing ties it to Session1 or Session2, so the
            ' sessions can be set in any order.
            Return _Session3
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Changes only this flag; Session3ClosedBy and Session3ClosedAt are not touched.
            _Session3 = value
        End Set
    End Property
    
    '''<summary>
    '''User Id
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="User Id", ColumnName:="Session3ClosedBy", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property Session3ClosedBy() As Nullable(Of Integer)
        Get
            ' User id for session 3, stored independently of the Session3 flag.
            Return _Session3ClosedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores any value as given.
            _Session3ClosedBy = value
        End Set
    End Property
    
    '''<summary>
    '''Force Day End 0=False,1=True
    '''Column Size     : 1
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : bit
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="Force Day End 0=False,1=True", ColumnName:="ForceDayEnd", ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=255, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
    Public Overridable Property ForceDayEnd() As Nullable(Of Boolean)
        Get
            ' Unlike DayEndFlag, this column allows null and declares no default, so Nothing is
            ' the natural unset state.
            Return _ForceDayEnd
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Stores the value with no effect on DayEndFlag or on any session field.
            _ForceDayEnd = value
        End Set
    End Property
    
    '''<summary>
    '''Holds the user id who entered the record.
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Holds the user id who entered the record.", ColumnName:="CreatedBy", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            ' Audit user id. Nothing in this class fills it automatically, so a new entity returns
            ' Nothing until a caller sets it.
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores any value, so a later assignment can overwrite the original creator.
            _CreatedBy = value
        End Set
    End Property
    
    '''<summary>
    '''Holds the date on which record created.
    '''Column Size     : 8
    '''Oracle Db Type  : DATE
    '''MS SQL Db Type  : datetime
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Holds the date on which record created.", ColumnName:="CreatedOn", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=23, numericScale:=3, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            ' Creation time. This class does not stamp it, so it stays Nothing unless the
            ' constructor or this setter provides it.
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the full DateTime as given, including any time of day.
            _CreatedOn = value
        End Set
    End Property
    
    '''<summary>
    '''Holds the user id who recently modified the record.
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Holds the user id who recently modified the record.", ColumnName:="LastModifiedBy", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            ' Audit user id for the latest change. Editing other properties does not update it.
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Must be set by the caller on each change; no other setter touches it.
            _LastModifiedBy = value
        End Set
    End Property
    
    '''<summary>
    '''Holds the date on which record last modified.
    '''Column Size     : 8
    '''Oracle Db Type  : DATE
    '''MS SQL Db Type  : datetime
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Holds the date on which record last modified.", ColumnName:="LastModifiedOn", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=23, numericScale:=3, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            ' Returns whatever was last stored. Changing another property does not refresh this
            ' value.
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the value as given; nothing stamps the current time.
            _LastModifiedOn = value
        End Set
    End Property
    
    '''<summary>
    '''Time at which session has been closed
    '''Column Size     : 8
    '''Oracle Db Type  : DATE
    '''MS SQL Db Type  : datetime
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Time at which session has been closed", ColumnName:="Session3ClosedAt", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=23, numericScale:=3, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property Session3ClosedAt() As Nullable(Of DateTime)
        Get
            ' Closing time for session 3. It is set independently of the Session3 flag, so either
            ' can hold a value while the other is Nothing.
            Return _Session3ClosedAt
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the full DateTime as given.
            _Session3ClosedAt = value
        End Set
    End Property
    
    '''<summary>
    '''Time at which session has been closed
    '''Column Size     : 8
    '''Oracle Db Type  : DATE
    '''MS SQL Db Type  : datetime
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Time at which session has been closed", ColumnName:="session1closedat", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=23, numericScale:=3, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property session1closedat() As Nullable(Of DateTime)
        Get
            ' The attribute's ColumnName matches this lower-case spelling exactly, so renaming the
            ' property or the column means changing both to keep them in step.
            Return _session1closedat
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the value with no effect on Session1 or Session1ClosedBy.
            _session1closedat = value
        End Set
    End Property
    
    '''<summary>
    '''Time at which session has been closed
    '''Column Size     : 8
    '''Oracle Db Type  : DATE
    '''MS SQL Db Type  : datetime
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Time at which session has been closed", ColumnName:="session2closedat", ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=23, numericScale:=3, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property session2closedat() As Nullable(Of DateTime)
        Get
            ' Closing time for session 2, with the same lower-case naming as session1closedat and
            ' the same independence from its flag.
            Return _session2closedat
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the full DateTime as given.
            _session2closedat = value
        End Set
    End Property
    
    '''<summary>
    '''Column Size     : 4
    '''Oracle Db Type  : NUMBER
    '''MS SQL Db Type  : int
    '''</summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, dataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, hasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnOrdinal:=0, numericPrecision:=10, numericScale:=255, providerSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property OrgElementId() As Nullable(Of Integer)
        Get
            ' Returns Nothing unless set. The column allows null, and the attribute records no
            ' foreign-key table for it.
            Return _OrgElementId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores any integer or Nothing without checking it against other data.
            _OrgElementId = value
        End Set
    End Property
    
#End Region

End Class

End Namespace
