' Holds one society-member record as a plain in-memory object whose twenty-two values mirror the
' columns of a database row. The mapping to those columns is described by an AdDbColumnInfo
' attribute on each property, not by code. Values come in through the full constructor, which
' writes every private field in one pass, or through the property setters one at a time, and are
' read back through the getters. No member here touches a database, validates, or raises events,
' so the attribute flags (nullability, sizes, keys, defaults) describe the columns for whatever
' reads them rather than acting as rules this class applies. Instances share no state, and their
' members may be called in any order.
Imports Pelravia.AdDataAccess
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. The full
''' constructor writes fields directly and so never runs such overrides.
''' </summary>
Public Class p_SocietyMember

#Region " General purpose constructor "
    ''' <summary>
    ''' Leaves every field at Nothing: the nullable numbers and dates have HasValue False and the
    ''' strings are null references. Reading .Value on, for example, SocietyMemberId before
    ''' assigning it therefore raises an InvalidOperationException.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Takes the values by position, in the same order as the private fields. Many neighbouring
    ''' parameters share a type (five address strings, four phone strings, several Int32 ids), so
    ''' swapping two arguments still compiles and quietly stores, for example, the second address
    ''' line in Address1. Named arguments make such mistakes visible.
    ''' </summary>
    Sub New( _
ByVal societymemberid As Nullable(Of Int32), _
ByVal applicantid As Nullable(Of Int32), _
ByVal societymembertypeid As Nullable(Of Int32), _
ByVal name As String, _
ByVal designation As String, _
ByVal address1 As String, _
ByVal address2 As String, _
ByVal address3 As String, _
ByVal address4 As String, _
ByVal address5 As String, _
ByVal phoneno1 As String, _
ByVal phoneno2 As String, _
ByVal phoneno3 As String, _
ByVal phoneno4 As String, _
ByVal gender As Nullable(Of Int32), _
ByVal dob As Nullable(Of DateTime), _
ByVal education As String, _
ByVal remarks As String, _
ByVal createdby As Nullable(Of Int32), _
ByVal createdon As Nullable(Of DateTime), _
ByVal lastmodifiedby As Nullable(Of Int32), _
ByVal lastmodifiedon As Nullable(Of DateTime) _
)
        ' Assigns the backing fields instead of the properties, so any setter override in a
        ' derived class is skipped during construction. No argument is checked: Nothing, empty
        ' strings and over-length text are stored exactly as passed.
        with me
            ' The attribute on SocietyMemberId marks it as an identity column and read-only, yet
            ' this assignment stores whatever the caller passes, Nothing included.
            ._SocietyMemberId = societymemberid
            ' Both foreign-key ids are stored without checking that matching rows exist in the
            ' referenced tables.
            ._ApplicantId = applicantid
            ._SocietyMemberTypeId = societymembertypeid
            ._Name = name
            ._Designation = designation
            ' The five address lines map one to one: address1 goes to Address1, and so on. A blank
            ' line is not shifted up, so a gap passed in stays a gap.
            ._Address1 = address1
            ._Address2 = address2
            ._Address3 = address3
            ._Address4 = address4
            ._Address5 = address5
            ' The phone numbers also map one to one by position, with no reordering or
            ' de-duplication, so the same number passed twice is kept twice.
            ._PhoneNo1 = phoneno1
            ._PhoneNo2 = phoneno2
            ._PhoneNo3 = phoneno3
            ._PhoneNo4 = phoneno4
            ' Gender and dob are nullable, so passing Nothing records an unknown value rather than
            ' a zero code or DateTime.MinValue.
            ._Gender = gender
            ._DOB = dob
            ._Education = education
            ._Remarks = remarks
            ' The four audit values come from the caller like any other argument; nothing here
            ' stamps the current user or the current time.
            ._CreatedBy = createdby
            ._CreatedOn = createdon
            ._LastModifiedBy = lastmodifiedby
            ._LastModifiedOn = lastmodifiedon
        End With
    End Sub

#End Region

#Region " Public Properties "
    ''' <summary>
    ''' The attribute declares this column the primary key, an identity and auto-increment column,
    ''' read-only and non-nullable. These are declarations only: the property below still has a
    ''' public setter and a nullable type, so the object can hold Nothing or any integer whatever
    ''' the flags say.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="SocietyMemberId", _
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
    CoreDbType:="int" _
    )>Public Overridable Property SocietyMemberId() As Nullable(Of Int32)
        Get
            ' The getter copies the field into a local and returns it. Nullable(Of Int32) is a
            ' value type, so changing the returned value never alters the stored one.
            Dim result As Nullable(Of Int32)
            result = Me._SocietyMemberId
            Return result
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Nothing here checks the IsReadOnly flag above: assigning 42, for instance, simply
            ' replaces the stored id.
            Me._SocietyMemberId = value
        End Set
    End Property
    ''' <summary>
    ''' Per the attribute, this is a foreign key to the ApplicantId column of p_Applicant.
    ''' AllowDbNull is False, but the type is nullable and the setter accepts Nothing, so a member
    ''' with no applicant can exist in memory. Nothing here checks that the id exists in that table.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="ApplicantId", _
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
    IsForeignKey:=True, _
    FkColumnName:="ApplicantId", _
    FkTableName:="p_Applicant", _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )>Public Overridable Property ApplicantId() As Nullable(Of Int32)
        Get
            ' A caller needing a definite number must test HasValue first, because an instance
            ' built with the parameterless constructor holds Nothing here.
            Dim result As Nullable(Of Int32)
            result = Me._ApplicantId
            Return result
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Stored as given; changing it points this member at another applicant only in memory.
            Me._ApplicantId = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to SocietyMemberTypeId in p_SocietyMemberType. Like ApplicantId, it is declared
    ''' non-nullable in the attribute but can hold Nothing in this object.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="SocietyMemberTypeId", _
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
    IsForeignKey:=True, _
    FkColumnName:="SocietyMemberTypeId", _
    FkTableName:="p_SocietyMemberType", _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )>Public Overridable Property SocietyMemberTypeId() As Nullable(Of Int32)
        Get
            ' Returned as stored, with no lookup of the related p_SocietyMemberType row; the
            ' object carries only the key.
            Dim result As Nullable(Of Int32)
            result = Me._SocietyMemberTypeId
            Return result
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._SocietyMemberTypeId = value
        End Set
    End Property
    ''' <summary>
    ''' Name is the only string column declared non-nullable, with a declared size of 255. The
    ''' setter neither trims nor truncates: a 300-character value is kept whole here, and the size
    ''' limit matters only to code that reads the attribute or to the database.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Name", _
    ColumnOrdinal:=0, _
    ColumnSize:=255, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Name() As String
        Get
            ' Returns the stored reference unchanged, so Nothing, empty and whitespace-only names
            ' can all come back despite the non-nullable declaration.
            Dim result As String
            result = Me._Name
            Return result
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property
    ''' <summary>
    ''' Designation and the four phone columns declare size 100, while the name, address, education
    ''' and remarks columns declare 255. The class never compares a value's length with these
    ''' figures, so they must be kept in step with the table by hand when an attribute is edited.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Designation", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Designation() As String
        Get
            Dim result As String
            result = Me._Designation
            Return result
        End Get
        Set(ByVal value As String)
            Me._Designation = value
        End Set
    End Property
    ''' <summary>
    ''' Address1 through Address5 are five independent nullable lines, each declared with size 255.
    ''' Nothing requires them to be filled in order, so Address3 may hold text while Address2 is
    ''' Nothing.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Address1", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Address1() As String
        Get
            Dim result As String
            result = Me._Address1
            Return result
        End Get
        Set(ByVal value As String)
            Me._Address1 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Address2", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Address2() As String
        Get
            Dim result As String
            result = Me._Address2
            Return result
        End Get
        Set(ByVal value As String)
            Me._Address2 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Address3", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Address3() As String
        Get
            Dim result As String
            result = Me._Address3
            Return result
        End Get
        Set(ByVal value As String)
            Me._Address3 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Address4", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Address4() As String
        Get
            Dim result As String
            result = Me._Address4
            Return result
        End Get
        Set(ByVal value As String)
            Me._Address4 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Address5", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Address5() As String
        Get
            Dim result As String
            result = Me._Address5
            Return result
        End Get
        Set(ByVal value As String)
            Me._Address5 = value
        End Set
    End Property
    ''' <summary>
    ''' Phone numbers are held as strings, not numbers. Formatting such as spaces or a leading plus
    ''' sign is kept exactly as set, and no digit or format check is applied.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="PhoneNo1", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property PhoneNo1() As String
        Get
            Dim result As String
            result = Me._PhoneNo1
            Return result
        End Get
        Set(ByVal value As String)
            Me._PhoneNo1 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="PhoneNo2", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property PhoneNo2() As String
        Get
            Dim result As String
            result = Me._PhoneNo2
            Return result
        End Get
        Set(ByVal value As String)
            Me._PhoneNo2 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="PhoneNo3", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property PhoneNo3() As String
        Get
            Dim result As String
            result = Me._PhoneNo3
            Return result
        End Get
        Set(ByVal value As String)
            Me._PhoneNo3 = value
        End Set
    End Property
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="PhoneNo4", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property PhoneNo4() As String
        Get
            Dim result As String
            result = Me._PhoneNo4
            Return result
        End Get
        Set(ByVal value As String)
            Me._PhoneNo4 = value
        End Set
    End Property
    ''' <summary>
    ''' Gender is kept as a nullable integer code; this class defines no names or range for the
    ''' codes and accepts any Int32 or Nothing. NumericPrecision 10 matches the largest Int32,
    ''' 2147483647, which has ten digits, and ColumnSize 4 is its width in bytes.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="Gender", _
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
    CoreDbType:="int" _
    )>Public Overridable Property Gender() As Nullable(Of Int32)
        Get
            Dim result As Nullable(Of Int32)
            result = Me._Gender
            Return result
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._Gender = value
        End Set
    End Property
    ''' <summary>
    ''' DOB is a nullable DateTime mapped to a datetime column. ColumnSize 8, precision 23 and scale
    ''' 3 fit that type: eight bytes of storage and a yyyy-MM-dd HH:mm:ss.fff text form, which is 23
    ''' characters with three fractional-second digits. The setter keeps the full value, time of day
    ''' included, and does no age or range check.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", _
    ColumnName:="DOB", _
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
    CoreDbType:="datetime" _
    )>Public Overridable Property DOB() As Nullable(Of DateTime)
        Get
            Dim result As Nullable(Of DateTime)
            result = Me._DOB
            Return result
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._DOB = value
        End Set
    End Property
    ''' <summary>
    ''' Education is free text with a declared size of 255 and may be Nothing; it is not split into
    ''' levels or checked against any list.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Education", _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Education() As String
        Get
            Dim result As String
            result = Me._Education
            Return result
        End Get
        Set(ByVal value As String)
            Me._Education = value
        End Set
    End Property
    ''' <summary>
    ''' Remarks, also declared at 255 characters, is stored verbatim: line breaks and leading or
    ''' trailing spaces survive the setter unchanged.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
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
    CoreDbType:="varchar" _
    )>Public Overridable Property Remarks() As String
        Get
            Dim result As String
            result = Me._Remarks
            Return result
        End Get
        Set(ByVal value As String)
            Me._Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy and LastModifiedBy are plain nullable integers. Unlike ApplicantId, their
    ''' attributes declare no foreign key, so the mapping ties them to no other table.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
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
    CoreDbType:="int" _
    )>Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Dim result As Nullable(Of Int32)
            result = Me._CreatedBy
            Return result
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedOn is the only column whose attribute sets HasDefaultValue to True. The property
    ''' applies no default itself: a new instance reports Nothing here until something assigns a
    ''' value.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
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
    CoreDbType:="datetime" _
    )>Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Dim result As Nullable(Of DateTime)
            result = Me._CreatedOn
            Return result
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedBy is independent of CreatedBy; setting one never changes the other.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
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
    CoreDbType:="int" _
    )>Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Dim result As Nullable(Of Int32)
            result = Me._LastModifiedBy
            Return result
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedOn declares no default, so it also stays Nothing until assigned, and readers of
    ''' the attribute see no default flag for it.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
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
    CoreDbType:="datetime" _
    )>Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Dim result As Nullable(Of DateTime)
            result = Me._LastModifiedOn
            Return result
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Like every other setter, it stores the value without comparing it to CreatedOn, so a
            ' modification time earlier than the creation time is accepted.
            Me._LastModifiedOn = value
        End Set
    End Property
#End Region

#Region " Private member variables "
    ''' <summary>
    ''' One backing field per property, in the same order as the full constructor's parameters. They
    ''' are private, so derived classes reach them only through the Overridable properties.
    ''' </summary>
    Private _SocietyMemberId As Nullable(Of Int32)
    Private _ApplicantId As Nullable(Of Int32)
    Private _SocietyMemberTypeId As Nullable(Of Int32)
    ''' <summary>
    ''' The string fields start as null references rather than empty strings, so a check for a
    ''' missing value should test for Nothing as well as for empty text.
    ''' </summary>
    Private _Name As String
    Private _Designation As String
    Private _Address1 As String
    Private _Address2 As String
    Private _Address3 As String
    Private _Address4 As String
    Private _Address5 As String
    Private _PhoneNo1 As String
    Private _PhoneNo2 As String
    Private _PhoneNo3 As String
    Private _PhoneNo4 As String
    ''' <summary>
    ''' The value-type fields are wrapped in Nullable so that a missing database value can be held
    ''' as Nothing instead of zero or the minimum date.
    ''' </summary>
    Private _Gender As Nullable(Of Int32)
    Private _DOB As Nullable(Of DateTime)
    Private _Education As String
    Private _Remarks As String
    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' The audit fields are ordinary storage, with nothing here updating them when other properties
    ''' change.
    ''' </summary>
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

End Class
End Namespace
