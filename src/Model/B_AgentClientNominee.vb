' Holds one nominee row as a plain in-memory entity with sixteen private fields. Each field is
' exposed through an overridable property and described by an AdDbColumnInfoAttribute giving its
' column name, database type, size, nullability and key flags. Values come in through the
' sixteen-argument constructor, which writes straight to the fields, or one at a time through the
' setters, and they leave through the getters. Nothing here validates, converts or persists a
' value, so the attributes are the only place the column rules are written down. No call order is
' required, and the parameterless constructor leaves every field empty.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Security.Permissions
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent


Namespace Model
''' <summary>
''' Inherits AdEntity and declares only the column-mapped state below. Every property is
''' Overridable, so a derived type can intercept the read or write of any single column without
''' touching the others.
''' </summary>
Public Class b_AgentClientNominee
    Inherits AdEntity
    ''' <summary>
    ''' Leaves each Nullable field without a value and each String field as Nothing. Columns whose
    ''' attributes say AllowDbNull False, such as Name1, AddressId and RelationCode, therefore start
    ''' empty, and nothing in this class fills them in.
    ''' </summary>
    Public Sub New()
    End Sub 'New

    ''' <summary>
    ''' Takes one argument per column, in the same order as the fields, and any argument may be
    ''' Nothing. The body assigns the backing fields directly rather than going through the
    ''' properties, so a setter overridden in a derived class does not run for values passed here.
    ''' </summary>
    Public Sub New(agentclientnomineeid As System.Nullable(Of Integer), agentclientid As System.Nullable(Of Integer), srno As System.Nullable(Of Integer), name1 As String, name2 As String, name3 As String, addressid As System.Nullable(Of Integer), dateofbirth As System.Nullable(Of DateTime), percentage As System.Nullable(Of decimal), witness1 As String, witness2 As String, relationcode As System.Nullable(Of Integer), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime))
        ' The identity key is accepted like any other value. Passing Nothing yields an instance
        ' whose key has no value, which the attribute on AgentClientNomineeId marks as generated
        ' by the database.
        Me._AgentClientNomineeId = agentclientnomineeid
        Me._AgentClientId = agentclientid
        Me._SrNo = srno
        Me._Name1 = name1
        Me._Name2 = name2
        Me._Name3 = name3
        Me._AddressId = addressid
        Me._DateOfBirth = dateofbirth
        ' Stored exactly as passed, with no range check. A value such as 150 or -5 is kept
        ' unchanged in memory.
        Me._Percentage = percentage
        Me._Witness1 = witness1
        Me._Witness2 = witness2
        Me._RelationCode = relationcode
        ' The four audit values come only from these arguments. Neither constructor fills in a
        ' current user or the current time.
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub 'New

#Region " private data members for columns"
#Region " b_AgentClientNominee data members"
    ''' <summary>
    ''' Backing store for the identity column. The identity and read-only flags exist only in the
    ''' attribute, so this field can still be written through the constructor or the public setter.
    ''' </summary>
    Private _AgentClientNomineeId As System.Nullable(Of Integer)
    Private _AgentClientId As System.Nullable(Of Integer)
    Private _SrNo As System.Nullable(Of Integer)
    Private _Name1 As String
    Private _Name2 As String
    Private _Name3 As String
    Private _AddressId As System.Nullable(Of Integer)
    Private _DateOfBirth As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Nullable(Of Decimal) keeps fractional digits in memory whatever scale the column attribute
    ''' records.
    ''' </summary>
    Private _Percentage As System.Nullable(Of decimal)
    Private _Witness1 As String
    Private _Witness2 As String
    Private _RelationCode As System.Nullable(Of Integer)
    ''' <summary>
    ''' The audit fields are independent of one another, and no member of this class keeps them
    ''' consistent.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region
#End Region

#Region " public data properties for columns"
#Region " b_AgentClientNominee property defination"
    ''' <summary>
    ''' Marks the column as primary key, identity and auto-increment, with IsReadOnly True and
    ''' AllowDbNull False. Every attribute in this class passes ColumnOrdinal 0, so ColumnName is
    ''' the value that tells the columns apart.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="AgentClientNomineeId", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=True, _
    IsAutoIncrement:=True, _
    DataTypeName:=Nothing, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=True, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=True, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property AgentClientNomineeId() As System.Nullable(Of Integer)
        Get
            ' Copies the field into a local and returns it, with no side effect, lazy load or
            ' default substitution. Every getter in this class has this same shape.
            Dim ___AgentClientNomineeId As System.Nullable(Of Integer)
            ___AgentClientNomineeId = _AgentClientNomineeId
            Return ___AgentClientNomineeId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' Stores Value without any check, so Nothing or a new key is accepted here even though
            ' the attribute says IsReadOnly True and AllowDbNull False.
            _AgentClientNomineeId = Value
        End Set
    End Property
    ''' <summary>
    ''' Recorded as a non-null int. IsForeignKey is False and FkTableName is Nothing, so this
    ''' attribute names no referenced table.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="AgentClientId", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property AgentClientId() As System.Nullable(Of Integer)
        Get
            Dim ___AgentClientId As System.Nullable(Of Integer)
            ___AgentClientId = _AgentClientId
            Return ___AgentClientId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' Accepts any integer or Nothing; this class makes no lookup or existence check
            ' against other rows.
            _AgentClientId = Value
        End Set
    End Property
    ''' <summary>
    ''' A non-null int column. Nothing in this class assigns, orders or increments it, so callers
    ''' must supply the number themselves.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="SrNo", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property SrNo() As System.Nullable(Of Integer)
        Get
            Dim ___SrNo As System.Nullable(Of Integer)
            ___SrNo = _SrNo
            Return ___SrNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' Duplicate SrNo values across nominees of the same AgentClientId are not detected
            ' here.
            _SrNo = Value
        End Set
    End Property
    ''' <summary>
    ''' Name1 is the only one of the three name columns with AllowDbNull False, while Name2 and
    ''' Name3 allow null. All three are varchar with ColumnSize 100.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Name1", _
    ColumnOrdinal:=0, _
    ColumnSize:=100, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(String), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Name1() As String
        Get
            Dim ___Name1 As String
            ___Name1 = _Name1
            Return ___Name1
        End Get
        Set(ByVal Value As String)
            ' Keeps the string as given, with no trimming or length check. A 150-character name
            ' stays at 150 characters in memory even though the attribute records a size of 100.
            _Name1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable varchar of size 100. Leaving it as Nothing is consistent with its AllowDbNull True
    ''' flag.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Name2", _
    ColumnOrdinal:=0, _
    ColumnSize:=100, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=True, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(String), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Name2() As String
        Get
            Dim ___Name2 As String
            ___Name2 = _Name2
            Return ___Name2
        End Get
        Set(ByVal Value As String)
            _Name2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Same column shape as Name2: varchar, size 100, nulls allowed.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Name3", _
    ColumnOrdinal:=0, _
    ColumnSize:=100, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=True, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(String), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Name3() As String
        Get
            Dim ___Name3 As String
            ___Name3 = _Name3
            Return ___Name3
        End Get
        Set(ByVal Value As String)
            _Name3 = Value
        End Set
    End Property
    ''' <summary>
    ''' A non-null int column with no foreign-key details recorded. The address it refers to is not
    ''' loaded or checked by this class.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="AddressId", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property AddressId() As System.Nullable(Of Integer)
        Get
            Dim ___AddressId As System.Nullable(Of Integer)
            ___AddressId = _AddressId
            Return ___AddressId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' Nothing is accepted here despite AllowDbNull False; the flag is only metadata on the
            ' attribute.
            _AddressId = Value
        End Set
    End Property
    ''' <summary>
    ''' Recorded as a datetime column with precision 23 and scale 3, and nulls allowed. The setter
    ''' does not check that the value fits the range of SqlDateTime, the provider type named here.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", _
    ColumnName:="DateOfBirth", _
    ColumnOrdinal:=0, _
    ColumnSize:=8, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=True, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(DateTime), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property DateOfBirth() As System.Nullable(Of DateTime)
        Get
            Dim ___DateOfBirth As System.Nullable(Of DateTime)
            ___DateOfBirth = _DateOfBirth
            Return ___DateOfBirth
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Any time-of-day part is kept, and the Kind of the DateTime is not changed.
            _DateOfBirth = Value
        End Set
    End Property
    ''' <summary>
    ''' Recorded as numeric with precision 18, scale 0 and ColumnSize 17. For example, setting
    ''' Percentage to 33.5 leaves 33.5 in this object, because the class itself does no rounding.
    ''' Any effect of scale 0 depends on whatever reads this metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Decimal, _
    ColumnDescription:="", _
    ColumnName:="Percentage", _
    ColumnOrdinal:=0, _
    ColumnSize:=17, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=True, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(Decimal), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=18, _
    NumericScale:=0, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), _
    CoreDbType:="numeric")> _
    Public Overridable Property Percentage() As System.Nullable(Of Decimal)
        Get
            Dim ___Percentage As System.Nullable(Of Decimal)
            ___Percentage = _Percentage
            Return ___Percentage
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' No total across a client's nominees is computed or checked here. Two nominees at 60
            ' each are both stored as given.
            _Percentage = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable varchar of size 100. Witness1 and Witness2 are independent, so either one can be
    ''' set without the other.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Witness1", _
    ColumnOrdinal:=0, _
    ColumnSize:=100, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=True, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(String), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Witness1() As String
        Get
            Dim ___Witness1 As String
            ___Witness1 = _Witness1
            Return ___Witness1
        End Get
        Set(ByVal Value As String)
            _Witness1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Same shape as Witness1, and no uniqueness between the two witnesses is checked.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Witness2", _
    ColumnOrdinal:=0, _
    ColumnSize:=100, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=True, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(String), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Witness2() As String
        Get
            Dim ___Witness2 As String
            ___Witness2 = _Witness2
            Return ___Witness2
        End Get
        Set(ByVal Value As String)
            _Witness2 = Value
        End Set
    End Property
    ''' <summary>
    ''' A non-null int. The meaning of each code is not defined in this class, and any integer is
    ''' accepted.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="RelationCode", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property RelationCode() As System.Nullable(Of Integer)
        Get
            Dim ___RelationCode As System.Nullable(Of Integer)
            ___RelationCode = _RelationCode
            Return ___RelationCode
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' Stores Nothing as readily as a code, even though the attribute says AllowDbNull
            ' False.
            _RelationCode = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable int audit column. No part of this class sets it when an instance is created.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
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
    DataType:=GetType(Integer), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Dim ___CreatedBy As System.Nullable(Of Integer)
            ___CreatedBy = _CreatedBy
            Return ___CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable datetime audit column, paired by name with CreatedBy but set separately.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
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
    DataType:=GetType(DateTime), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Dim ___CreatedOn As System.Nullable(Of DateTime)
            ___CreatedOn = _CreatedOn
            Return ___CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Stored as given, with no conversion between local time and UTC.
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable int audit column. Changing any other property does not update it.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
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
    DataType:=GetType(Integer), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Dim ___LastModifiedBy As System.Nullable(Of Integer)
            ___LastModifiedBy = _LastModifiedBy
            Return ___LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable datetime with the same precision and scale as CreatedOn. No code in this class
    ''' compares the two values.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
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
    DataType:=GetType(DateTime), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Dim ___LastModifiedOn As System.Nullable(Of DateTime)
            ___LastModifiedOn = _LastModifiedOn
            Return ___LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Updating LastModifiedOn leaves LastModifiedBy as it was, so callers must set both
            ' when they record a change.
            _LastModifiedOn = Value
        End Set
    End Property
#End Region
#End Region
End Class 'b_AgentClientNominee
End Namespace 'Pelravia.Bank.Model
