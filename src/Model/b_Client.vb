Imports Pelravia.Bank.Model
Imports System.Data

Namespace Model
''' <summary>
''' Plain data holder for one b_Client row. Every property is a Nullable value or a String, so a
''' missing column value can stay Nothing instead of turning into 0 or False. Every setter stores
''' its value unchecked. Column rules such as size, NOT NULL and SQL type live only in the
''' AdDbColumnInfoAttribute on each property. The properties are Overridable, so a subclass can
''' intercept them. ColumnOrdinal is 0 on every attribute, so ColumnName is the only thing that
''' tells the columns apart.
''' </summary>
Public Class b_Client
    Inherits AdEntity

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, so a new entity reads as all-NULL until its properties are set.
    ''' ClientId stays Nothing as well until a value is assigned.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Positional constructor with thirty-eight parameters in the same order as the fields below.
    ''' Many neighbouring parameters share a type (Integer? or String), so two swapped arguments
    ''' still compile and put values into the wrong columns. When a column is added, keep this
    ''' parameter list, the assignments and the field declarations in step.
    ''' </summary>
    Public Sub New(ByVal clientid As System.Nullable(Of Integer), ByVal titleid As System.Nullable(Of Integer), ByVal name1 As String, ByVal name2 As String, ByVal name3 As String, ByVal title As String, ByVal nationalitycode As System.Nullable(Of Integer), ByVal clientopdate As System.Nullable(Of DateTime), ByVal dateofbirth As System.Nullable(Of DateTime), ByVal pan As String, ByVal membernumber As System.Nullable(Of Integer), ByVal seniorcitizenflag As System.Nullable(Of Boolean), ByVal empflag As System.Nullable(Of Boolean), ByVal employeeid As System.Nullable(Of Integer), ByVal addressid As System.Nullable(Of Integer), ByVal guardianname As String, ByVal guardianaddressid As System.Nullable(Of Integer), ByVal guardianrelationcode As System.Nullable(Of Integer), ByVal occupationcode As System.Nullable(Of Integer), ByVal occupationaddressid As System.Nullable(Of Integer), ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal lgaid As System.Nullable(Of Integer), ByVal gender As System.Nullable(Of Integer), ByVal addressproofdocumentid As System.Nullable(Of Integer), ByVal permanentaddressid As System.Nullable(Of Integer), ByVal basicsalary As System.Nullable(Of Decimal), ByVal clienttype As System.Nullable(Of Integer), ByVal parentclientid As System.Nullable(Of Integer), ByVal client_no As System.Nullable(Of Integer), ByVal membertypeid As System.Nullable(Of Integer), ByVal clientcategoryid As System.Nullable(Of Integer), ByVal istdsexcepted As System.Nullable(Of Boolean), ByVal tdsexceptionid As System.Nullable(Of Integer))
        ' The constructor assigns the backing fields directly and does not call the Overridable
        ' properties, so a subclass override of a setter does not run for values passed here.
        ' ClientId is taken exactly as given, and passing Nothing leaves the key in the same state
        ' as the parameterless constructor does.
        _ClientId = clientid
        ' titleid is stored even when it is Nothing, although its column is NOT NULL. Nothing in
        ' the constructor compares any argument with the column metadata.
        _TitleId = titleid
        ' name1, name2, name3 and title are four String parameters in a row. For example, passing
        ' "X", Nothing, "Z", "T" gives Name1 = X, Name3 = Z and Title = T. The same values shifted
        ' one place to the right still compile, but put T into Name1.
        _Name1 = name1
        _Name2 = name2
        _Name3 = name3
        _Title = title
        _NationalityCode = nationalitycode
        ' Both dates keep their full tick precision in the field. Rounding to the datetime step
        ' happens only when the value reaches the column, so a constructed entity can hold a time
        ' a few milliseconds away from what is later stored.
        _ClientOpDate = clientopdate
        _DateofBirth = dateofbirth
        _Pan = pan
        _MemberNumber = membernumber
        ' seniorcitizenflag and empflag keep Nothing as Nothing. A caller that passes False and
        ' one that passes Nothing end up with different entities.
        _SeniorCitizenFlag = seniorcitizenflag
        _EmpFlag = empflag
        _EmployeeId = employeeid
        ' addressid and the guardianaddressid, occupationaddressid and permanentaddressid
        ' arguments further down are all Integer?, so any two of them can be swapped without a
        ' compile error.
        _AddressId = addressid
        _GuardianName = guardianname
        _GuardianAddressId = guardianaddressid
        _GuardianRelationCode = guardianrelationcode
        _OccupationCode = occupationcode
        _OccupationAddressId = occupationaddressid
        ' enteredby is accepted as Nothing here, even though its column is marked NOT NULL.
        _EnteredBy = enteredby
        _PassedBy = passedby
        _CreatedBy = createdby
        ' createdon and lastmodifiedon are stored as passed. Nothing here fills in the current
        ' time when they are Nothing.
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _LgaId = lgaid
        _Gender = gender
        _AddressProofDocumentId = addressproofdocumentid
        _PermanentAddressId = permanentaddressid
        ' basicsalary keeps every decimal place it is given. The cut to four places happens only
        ' at the money column.
        _BasicSalary = basicsalary
        _ClientType = clienttype
        ' parentclientid is stored without any check that it names an existing client or differs
        ' from clientid.
        _ParentClientId = parentclientid
        _Client_No = client_no
        ' membertypeid and clientcategoryid sit next to each other and are both Integer?, so
        ' swapping them compiles and stores each code in the other's column.
        _MemberTypeId = membertypeid
        _ClientCategoryId = clientcategoryid
        _IsTDSExcepted = istdsexcepted
        ' This is the last of thirty-eight assignments, one for each field declared below. Each
        ' field is set exactly once, and none keeps its default.
        _TDSExceptionId = tdsexceptionid
    End Sub

#End Region

#Region "Properties and Fields"

    ''' <summary>
    ''' The metadata marks this column as identity, auto-increment and read-only, so the database
    ''' supplies the value on insert. The property is Nullable so a client can exist in memory
    ''' before that value is known, even though the column itself does not allow NULL.
    ''' </summary>
    Private _ClientId As System.Nullable(Of Integer)
    ''' <summary>
    ''' IsReadOnly=True is only metadata for whatever reads this attribute; the setter below still
    ''' writes the field. Precision 10 and DbType.Int32 give the 32-bit range from -2,147,483,648 to
    ''' 2,147,483,647, the same range as Integer, so no value is lost in either direction.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Primary Key", ColumnName:="ClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ClientId() As System.Nullable(Of Integer)
        Get
            ' On an entity built with the parameterless constructor this returns Nothing until a
            ' key is assigned. HasValue tells a set key apart from an unset one.
            Return _ClientId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Any Integer is accepted here, including 0 and negative numbers. Nothing here
            ' compares it with a value generated by the database.
            _ClientId = value
        End Set
    End Property

    ''' <summary>
    ''' The column does not allow NULL and has no default in its metadata, yet the property can hold
    ''' Nothing. An entity left with Nothing here cannot be stored as is.
    ''' </summary>
    Private _TitleId As System.Nullable(Of Integer)
    ''' <summary>
    ''' The integer column carries no foreign-key flag in its metadata, so, unlike ParentClientId,
    ''' it names no target table for its values.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Title", ColumnName:="TitleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TitleId() As System.Nullable(Of Integer)
        Get
            ' A caller that needs a plain Integer must test HasValue first, because reading .Value
            ' while the property is Nothing throws InvalidOperationException.
            Return _TitleId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Assigning Nothing after a value was set is accepted. The NOT NULL rule is not
            ' checked here.
            _TitleId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata limits each name part (Name1, Name2, Name3) to 100 characters. The property
    ''' accepts any length, so the limit applies only at the column.
    ''' </summary>
    Private _Name1 As String
    ''' <summary>
    ''' DbType.String is paired with CoreDbType varchar, so the metadata records both the ADO.NET
    ''' type and the server type. ColumnSize 100 is shared by Name1, Name2, Name3, Title and
    ''' GuardianName.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="First Name", ColumnName:="Name1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name1() As String
        Get
            ' The getter returns the stored reference as it is. Nothing stays Nothing and is not
            ' turned into an empty string.
            Return _Name1
        End Get
        Set(ByVal value As String)
            ' The value is stored untrimmed, so leading and trailing spaces stay in the field
            ' exactly as given.
            _Name1 = value
        End Set
    End Property

    ''' <summary>
    ''' The three name parts do not depend on each other, so any of them can be Nothing while the
    ''' others are set.
    ''' </summary>
    Private _Name2 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="Middle Name", ColumnName:="Name2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name2() As String
        Get
            Return _Name2
        End Get
        Set(ByVal value As String)
            _Name2 = value
        End Set
    End Property

    ''' <summary>
    ''' The class has no combined full-name member, so each name part is read and written on its
    ''' own.
    ''' </summary>
    Private _Name3 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="Last Name", ColumnName:="Name3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name3() As String
        Get
            Return _Name3
        End Get
        Set(ByVal value As String)
            _Name3 = value
        End Set
    End Property

    ''' <summary>
    ''' Title is free text that sits beside the integer TitleId. Nothing here keeps the two
    ''' consistent, so setting one leaves the other unchanged.
    ''' </summary>
    Private _Title As String
    ''' <summary>
    ''' Unlike TitleId, this column allows NULL, so an entity can carry a TitleId with no Title
    ''' text, or the reverse.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="Name", ColumnName:="Title", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property

    ''' <summary>
    ''' NationalityCode is an integer code with no foreign-key flag. This class does not define what
    ''' any of its values mean.
    ''' </summary>
    Private _NationalityCode As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Nationality", ColumnName:="NationalityCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NationalityCode() As System.Nullable(Of Integer)
        Get
            Return _NationalityCode
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _NationalityCode = value
        End Set
    End Property

    ''' <summary>
    ''' The column does not allow NULL while the property can hold Nothing, so an opening date has
    ''' to be set before the record is stored. A SQL datetime range starts well after
    ''' DateTime.MinValue, so that value cannot be stored here. The time part is kept to about 3 ms;
    ''' for example, .001 s becomes .000 and .002 s becomes .003.
    ''' </summary>
    Private _ClientOpDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Precision 23 and scale 3 describe the datetime text form: 23 characters with three
    ''' fractional-second digits. A datetime column stores no offset, so the DateTimeKind of the
    ''' value is not kept by the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="Opening Date", ColumnName:="ClientOpDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ClientOpDate() As System.Nullable(Of DateTime)
        Get
            ' An unrounded value in memory can differ by a fraction of the 3 ms step from what the
            ' column holds. Exact equality against a stored value can therefore fail.
            Return _ClientOpDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' The setter accepts DateTime.MinValue and any time of day. The datetime range check
            ' happens only at the column.
            _ClientOpDate = value
        End Set
    End Property

    ''' <summary>
    ''' Has the same datetime range and 3 ms rounding as ClientOpDate. Unlike that column it allows
    ''' NULL, so an unknown birth date can stay Nothing rather than a placeholder date.
    ''' </summary>
    Private _DateofBirth As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="Birth Date", ColumnName:="DateofBirth", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property DateofBirth() As System.Nullable(Of DateTime)
        Get
            Return _DateofBirth
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _DateofBirth = value
        End Set
    End Property

    ''' <summary>
    ''' Limited to 25 characters at the column; the property itself accepts any length.
    ''' </summary>
    Private _Pan As String
    ''' <summary>
    ''' At 25 characters this is the shortest string column in the class. For example, a
    ''' 26-character value fits the property but not the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="PAN No.", ColumnName:="Pan", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Pan() As String
        Get
            Return _Pan
        End Get
        Set(ByVal value As String)
            _Pan = value
        End Set
    End Property

    ''' <summary>
    ''' IsUnique is False, so nothing in the metadata stops two clients from sharing a member
    ''' number.
    ''' </summary>
    Private _MemberNumber As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Share Member No.", ColumnName:="MemberNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MemberNumber() As System.Nullable(Of Integer)
        Get
            Return _MemberNumber
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _MemberNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable Boolean over a bit column: Nothing is a third state, distinct from False. Test
    ''' HasValue before treating an absent flag as "no".
    ''' </summary>
    Private _SeniorCitizenFlag As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ColumnSize 1 on a bit column. Boolean? maps True, False and Nothing to 1, 0 and NULL.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="Senior Citizen?", ColumnName:="SeniorCitizenFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property SeniorCitizenFlag() As System.Nullable(Of Boolean)
        Get
            ' The getter returns Nothing when the flag was never set. GetValueOrDefault() reads
            ' that case as False, and the unknown state is lost.
            Return _SeniorCitizenFlag
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _SeniorCitizenFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here ties EmpFlag to EmployeeId. The setters accept a staff flag without an employee
    ''' number, and an employee number without the flag.
    ''' </summary>
    Private _EmpFlag As System.Nullable(Of Boolean)
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="Staff Member?", ColumnName:="EmpFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property EmpFlag() As System.Nullable(Of Boolean)
        Get
            Return _EmpFlag
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _EmpFlag = value
        End Set
    End Property

    ''' <summary>
    ''' EmployeeId is a nullable integer with no foreign-key flag, so the metadata names no table
    ''' that it refers to.
    ''' </summary>
    Private _EmployeeId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Employee Number", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeId() As System.Nullable(Of Integer)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _EmployeeId = value
        End Set
    End Property

    ''' <summary>
    ''' AddressId, GuardianAddressId, OccupationAddressId and PermanentAddressId are plain integers.
    ''' None is marked as a foreign key in its metadata, unlike ParentClientId.
    ''' </summary>
    Private _AddressId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Address", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AddressId() As System.Nullable(Of Integer)
        Get
            Return _AddressId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AddressId = value
        End Set
    End Property

    ''' <summary>
    ''' GuardianName, GuardianAddressId and GuardianRelationCode are separate nullable columns with
    ''' no link enforced here. A partly filled guardian is accepted.
    ''' </summary>
    Private _GuardianName As String
    ''' <summary>
    ''' GuardianName is a 100-character varchar, the same size as the name parts. The guardian's
    ''' name is kept as one string, not split into three parts.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="Guardian Name", ColumnName:="GuardianName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property GuardianName() As String
        Get
            Return _GuardianName
        End Get
        Set(ByVal value As String)
            _GuardianName = value
        End Set
    End Property

    ''' <summary>
    ''' GuardianAddressId is an unflagged integer like AddressId. It may hold the same value as
    ''' AddressId, because nothing here compares the two.
    ''' </summary>
    Private _GuardianAddressId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Guardian Address", ColumnName:="GuardianAddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property GuardianAddressId() As System.Nullable(Of Integer)
        Get
            Return _GuardianAddressId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _GuardianAddressId = value
        End Set
    End Property

    ''' <summary>
    ''' This code is stored even when GuardianName and GuardianAddressId are Nothing.
    ''' </summary>
    Private _GuardianRelationCode As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Relation with Customer", ColumnName:="GuardianRelationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property GuardianRelationCode() As System.Nullable(Of Integer)
        Get
            Return _GuardianRelationCode
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _GuardianRelationCode = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here requires OccupationAddressId to be set when OccupationCode is set, or the other
    ''' way round.
    ''' </summary>
    Private _OccupationCode As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Occupation", ColumnName:="OccupationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OccupationCode() As System.Nullable(Of Integer)
        Get
            Return _OccupationCode
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OccupationCode = value
        End Set
    End Property

    ''' <summary>
    ''' OccupationAddressId is another unflagged address integer. It allows NULL and has no default.
    ''' </summary>
    Private _OccupationAddressId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Occupation Address", ColumnName:="OccupationAddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OccupationAddressId() As System.Nullable(Of Integer)
        Get
            Return _OccupationAddressId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OccupationAddressId = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only audit column marked NOT NULL. PassedBy, CreatedBy, CreatedOn,
    ''' LastModifiedBy and LastModifiedOn all allow NULL.
    ''' </summary>
    Private _EnteredBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' AllowDbNull is False and HasDefaultValue is False, so the metadata gives no fallback. A
    ''' value must be assigned before the row is stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Entered By", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _EnteredBy = value
        End Set
    End Property

    ''' <summary>
    ''' PassedBy allows NULL, so a row can be stored with no PassedBy value. Being NULL here does
    ''' not stop anything else in this class.
    ''' </summary>
    Private _PassedBy As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Passed By", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassedBy() As System.Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _PassedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Audit values are stored exactly as given. Nothing in this class stamps the user or time, so
    ''' whoever saves the record has to fill the created and modified pairs.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' The metadata records no default for either CreatedBy or CreatedOn. A Nothing left in them
    ''' stays without a value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Created By", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn uses the same datetime column type as ClientOpDate, but this column allows NULL.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="Created On", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy is paired with LastModifiedOn, but the two setters are independent, so one
    ''' can change without the other.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Modified By", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="Modified On", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' The setter stores any time, including one earlier than CreatedOn. No order between
            ' the two audit times is enforced here.
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LgaId is a nullable integer code with no foreign-key flag and no default.
    ''' </summary>
    Private _LgaId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="LGA", ColumnName:="LgaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LgaId() As System.Nullable(Of Integer)
        Get
            Return _LgaId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LgaId = value
        End Set
    End Property

    ''' <summary>
    ''' Held as an integer code, not text. This class does not define what each number means.
    ''' </summary>
    Private _Gender As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Gender", ColumnName:="Gender", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Gender() As System.Nullable(Of Integer)
        Get
            Return _Gender
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Gender = value
        End Set
    End Property

    ''' <summary>
    ''' AddressProofDocumentId is an integer reference held as a plain number. With no foreign-key
    ''' flag, the metadata gives it no target.
    ''' </summary>
    Private _AddressProofDocumentId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Address Proof", ColumnName:="AddressProofDocumentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AddressProofDocumentId() As System.Nullable(Of Integer)
        Get
            Return _AddressProofDocumentId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AddressProofDocumentId = value
        End Set
    End Property

    ''' <summary>
    ''' PermanentAddressId is separate from AddressId, so a client can hold both, only one, or
    ''' neither.
    ''' </summary>
    Private _PermanentAddressId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Permanent Address", ColumnName:="PermanentAddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PermanentAddressId() As System.Nullable(Of Integer)
        Get
            Return _PermanentAddressId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _PermanentAddressId = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as SQL money, which keeps four decimal places and spans roughly plus or minus 922
    ''' trillion, far less than Decimal. For example, 1234.56789 is kept as 1234.5679, and a Decimal
    ''' outside the money range cannot be written.
    ''' </summary>
    Private _BasicSalary As System.Nullable(Of Decimal)
    ''' <summary>
    ''' DbType.Decimal is paired with SqlMoney and CoreDbType money at precision 19. ColumnSize 8 is
    ''' the storage width of money.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="Basic Salary", ColumnName:="BasicSalary", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property BasicSalary() As System.Nullable(Of Decimal)
        Get
            ' Nothing maps to NULL, while 0 is a stored zero salary. The two are not
            ' interchangeable when the value is read back.
            Return _BasicSalary
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _BasicSalary = value
        End Set
    End Property

    ''' <summary>
    ''' ClientType is an integer code whose values this class does not define. It does not depend on
    ''' MemberTypeId or ClientCategoryId.
    ''' </summary>
    Private _ClientType As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Client Type", ColumnName:="ClientType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ClientType() As System.Nullable(Of Integer)
        Get
            Return _ClientType
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ClientType = value
        End Set
    End Property

    ''' <summary>
    ''' Self-reference: the metadata declares a foreign key to ClientId in b_Client, so a value is
    ''' expected to be the ClientId of another client, or Nothing. The setter does not check this;
    ''' any check happens outside this class.
    ''' </summary>
    Private _ParentClientId As System.Nullable(Of Integer)
    ''' <summary>
    ''' If the database enforces this key, the parent's ClientId has to exist first. A parent that
    ''' is still only in memory has ClientId Nothing, so it cannot be referenced yet.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Employer", ColumnName:="ParentClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ClientId", FkTableName:="b_Client", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ParentClientId() As System.Nullable(Of Integer)
        Get
            Return _ParentClientId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Assigning Nothing clears the link. Any Integer is accepted, including this client's
            ' own ClientId.
            _ParentClientId = value
        End Set
    End Property

    ''' <summary>
    ''' Distinct from ClientId: this column is nullable, not identity, and assigned nowhere in this
    ''' class.
    ''' </summary>
    Private _Client_No As System.Nullable(Of Integer)
    ''' <summary>
    ''' Client_No is nullable, with no default and no uniqueness flag in its metadata, so as far as
    ''' this class is concerned two rows may share a Client_No.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Client_No", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Client_No() As System.Nullable(Of Integer)
        Get
            Return _Client_No
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Client_No = value
        End Set
    End Property

    ''' <summary>
    ''' MemberTypeId is a nullable integer code with no foreign-key flag. Its values are not defined
    ''' in this class.
    ''' </summary>
    Private _MemberTypeId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MemberTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MemberTypeId() As System.Nullable(Of Integer)
        Get
            Return _MemberTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _MemberTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' ClientCategoryId is a nullable integer code. No other field here is checked against it.
    ''' </summary>
    Private _ClientCategoryId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ClientCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ClientCategoryId() As System.Nullable(Of Integer)
        Get
            Return _ClientCategoryId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ClientCategoryId = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of TDSExceptionId in this class; either can be set without the other.
    ''' </summary>
    Private _IsTDSExcepted As System.Nullable(Of Boolean)
    ''' <summary>
    ''' IsTDSExcepted is a bit column like SeniorCitizenFlag and EmpFlag, and Nothing is kept
    ''' distinct from False.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsTDSExcepted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsTDSExcepted() As System.Nullable(Of Boolean)
        Get
            Return _IsTDSExcepted
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsTDSExcepted = value
        End Set
    End Property

    ''' <summary>
    ''' GetValueOrDefault() would turn Nothing into 0, which cannot be told apart from a stored 0.
    ''' Test HasValue instead.
    ''' </summary>
    Private _TDSExceptionId As System.Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TDSExceptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TDSExceptionId() As System.Nullable(Of Integer)
        Get
            Return _TDSExceptionId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Like every other setter in the class, this one calls no other member, so the class
            ' itself raises no change notification or dirty flag.
            _TDSExceptionId = value
        End Set
    End Property

#End Region

End Class
End Namespace
