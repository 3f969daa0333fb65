' Holds one row of the b_SpecialInstruction table as an in-memory object. It has sixteen private
' nullable fields, a parameterless constructor, a constructor that fills every field, and one
' public Overridable property per field. Each getter and setter reads or writes its backing field
' directly, with no validation, conversion or change tracking, so whatever a caller assigns is
' exactly what later code reads back. Every property carries an AdDbColumnInfoAttribute describing
' the matching column: its name, DbType, size, nullability, key and foreign-key flags, and
' SqlTypes provider type. The class itself never reads that metadata. No call order is required:
' an instance can be built empty and filled one property at a time, or filled in one step through
' the long constructor.
#Region "Namespace Reference "

Imports System
Imports System.Data
Imports AdDataAccessComponent.Util

#End Region

''' -----------------------------------------------------------------------------
''' <summary>
''' Model class for table 'b_SpecialInstruction'.
''' </summary>
''' -----------------------------------------------------------------------------

Namespace Model

    ''' <summary>
    ''' The class is not sealed and every property is Overridable, so a derived class may replace
    ''' any accessor. Both constructors work on the fields rather than the properties, so overridden
    ''' setters are not run while an instance is being built.
    ''' </summary>
    Public Class b_SpecialInstruction

#Region " Declarations "

        ''' <summary>
        ''' Nullable, so an instance made with the parameterless constructor has no id: HasValue is
        ''' False until something assigns one.
        ''' </summary>
        Private _SpecialInstructionId As Nullable(Of Int32)
        ''' <summary>
        ''' The property's metadata declares this as a foreign key. The field holds only the number
        ''' and keeps no reference to an account object.
        ''' </summary>
        Private _AccountId As Nullable(Of Int32)
        Private _InstructionNumber As Nullable(Of Int32)
        ''' <summary>
        ''' The date fields use Nullable(Of DateTime) so that Nothing can mean "no value".
        ''' DateTime.MinValue would be a real value, and it lies outside the range of the
        ''' SqlDateTime provider type declared on these properties.
        ''' </summary>
        Private _InstructionDate As Nullable(Of DateTime)
        ''' <summary>
        ''' String is a reference type, so it needs no Nullable wrapper. Nothing and a zero-length
        ''' string stay distinct here because the class stores whichever one it is given.
        ''' </summary>
        Private _InstructionDescription As String
        ''' <summary>
        ''' Nullable(Of Boolean) has three states: True, False and Nothing. Code that branches on it
        ''' must handle Nothing, for example through HasValue or GetValueOrDefault, which gives
        ''' False.
        ''' </summary>
        Private _Status As Nullable(Of Boolean)
        ''' <summary>
        ''' EnteredBy and PassedBy are both Nullable(Of Int32) and sit next to each other, here and
        ''' in the constructor's parameter list, so they are easy to swap by accident.
        ''' </summary>
        Private _EnteredBy As Nullable(Of Int32)
        Private _PassedBy As Nullable(Of Int32)
        ''' <summary>
        ''' Same three-state Boolean as _Status, and also declared not-null in its column metadata.
        ''' </summary>
        Private _PassFlag As Nullable(Of Boolean)
        Private _TransactionDate As Nullable(Of DateTime)
        ''' <summary>
        ''' The four audit fields (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) are plain
        ''' storage. Nothing in this class sets them automatically.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Nullable like the other dates. The column metadata allows null here, unlike
        ''' InstructionDate and TransactionDate.
        ''' </summary>
        Private _ValidUpto As Nullable(Of DateTime)
        ''' <summary>
        ''' Free text of up to 50 characters per its metadata, not an Int32 id like EnteredBy or
        ''' PassedBy.
        ''' </summary>
        Private _InstructionGivenBy As String

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Constructor of class b_SpecialInstruction
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies each of the sixteen arguments into its field in declaration order, without
        ''' checks. The arguments are positional, and many share a type: seven are Nullable(Of
        ''' Int32), five Nullable(Of DateTime), two Nullable(Of Boolean) and two String. Swapping,
        ''' say, enteredby and passedby still compiles and silently stores each id in the other
        ''' field. Named arguments such as passedby:=7 avoid this. A plain Integer like 7 widens
        ''' implicitly to Nullable(Of Int32).
        ''' </summary>
        Public Sub New(ByVal specialinstructionid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal instructionnumber As Nullable(Of Int32), ByVal instructiondate As Nullable(Of DateTime), ByVal instructiondescription As String, ByVal status As Nullable(Of Boolean), ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal passflag As Nullable(Of Boolean), ByVal transactiondate As Nullable(Of DateTime), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal validupto As Nullable(Of DateTime), ByVal instructiongivenby As String)
            ' These assignments target the fields, not the properties, so an overriding setter in
            ' a derived class never sees the constructor's values.
            MyClass._SpecialInstructionId = specialinstructionid
            MyClass._AccountId = accountid
            MyClass._InstructionNumber = instructionnumber
            MyClass._InstructionDate = instructiondate
            ' The string is stored as passed. A value longer than the 100 characters declared for
            ' the column is neither trimmed nor rejected.
            MyClass._InstructionDescription = instructiondescription
            MyClass._Status = status
            MyClass._EnteredBy = enteredby
            MyClass._PassedBy = passedby
            MyClass._PassFlag = passflag
            MyClass._TransactionDate = transactiondate
            MyClass._CreatedBy = createdby
            MyClass._CreatedOn = createdon
            MyClass._LastModifiedBy = lastmodifiedby
            MyClass._LastModifiedOn = lastmodifiedon
            ' Nothing is accepted for every parameter, including those whose columns are declared
            ' not-null, so a fully constructed object can still carry gaps.
            MyClass._ValidUpto = validupto
            MyClass._InstructionGivenBy = instructiongivenby
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' The metadata declares SpecialInstructionId as identity, auto-increment, primary key,
        ''' read-only and not-null. The property nevertheless has a public setter that stores any
        ''' value, so the read-only flag exists only as metadata and is not enforced by this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                    ColumnDescription:="", _
                    ColumnName:="SpecialInstructionId", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=4, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
                    IsIdentity:=True, _
                    IsAutoIncrement:=True, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Int32), _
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
                    )> _
        Public Overridable Property SpecialInstructionId() As Nullable(Of Int32)
            Get
                ' Returns the stored Nullable. Reading .Value on it throws
                ' InvalidOperationException when HasValue is False, which is the case on an
                ' instance made with the parameterless constructor.
                Return MyClass._SpecialInstructionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                ' Accepts any Int32 or Nothing, with no uniqueness or sign check.
                MyClass._SpecialInstructionId = value
            End Set
        End Property

        ''' <summary>
        ''' The metadata declares a not-null foreign key to the AccountId column of b_Account. The
        ''' class does not verify that such an account exists, so any number assigned here is kept
        ''' as is.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                    ColumnDescription:="", _
                    ColumnName:="AccountId", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=4, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
                    IsIdentity:=False, _
                    IsAutoIncrement:=False, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Int32), _
                    IsPrimaryKey:=False, _
                    HasDefaultValue:=False, _
                    DefaultValue:=Nothing, _
                    IsReadOnly:=False, _
                    IsForeignKey:=True, _
                    FkColumnName:="AccountId", _
                    FkTableName:="b_Account", _
                    NumericPrecision:=10, _
                    NumericScale:=255, _
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                    CoreDbType:="int" _
                    )> _
        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                ' Returns the raw field. No lookup of the related b_Account row takes place.
                Return MyClass._AccountId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                MyClass._AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a plain int column that is neither unique nor a key. The class does not
        ''' generate, sequence or check this number, so two instances may hold the same value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                    ColumnDescription:="", _
                    ColumnName:="InstructionNumber", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=4, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
                    IsIdentity:=False, _
                    IsAutoIncrement:=False, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Int32), _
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
                    )> _
        Public Overridable Property InstructionNumber() As Nullable(Of Int32)
            Get
                Return MyClass._InstructionNumber
            End Get
            Set(ByVal value As Nullable(Of Int32))
                ' No range check: zero and negative values are stored unchanged.
                MyClass._InstructionNumber = value
            End Set
        End Property

        ''' <summary>
        ''' The column is declared datetime with precision 23 and scale 3. A DateTime held here
        ''' keeps full tick precision, while that column type stores coarser time steps, so a value
        ''' read back after a round trip can differ slightly from the one assigned. Compare such
        ''' dates with a tolerance rather than with equality.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                    ColumnDescription:="", _
                    ColumnName:="InstructionDate", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=8, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                    CoreDbType:="datetime" _
                    )> _
        Public Overridable Property InstructionDate() As Nullable(Of DateTime)
            Get
                Return MyClass._InstructionDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' Assigning a DateTime converts it implicitly to Nullable(Of DateTime). Assigning
                ' Nothing clears the value.
                MyClass._InstructionDate = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable varchar of size 100. varchar is a non-Unicode SQL type, and this
        ''' setter neither checks length nor filters characters before storing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                    ColumnDescription:="", _
                    ColumnName:="InstructionDescription", _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                    CoreDbType:="varchar" _
                    )> _
        Public Overridable Property InstructionDescription() As String
            Get
                Return MyClass._InstructionDescription
            End Get
            Set(ByVal value As String)
                ' Stores the reference as given. Nothing, a zero-length string and an over-length
                ' string are all accepted.
                MyClass._InstructionDescription = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a not-null bit column, yet the property type is Nullable(Of Boolean).
        ''' Nothing remains a possible in-memory state alongside True and False.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, _
                    ColumnDescription:="", _
                    ColumnName:="Status", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=1, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
                    IsIdentity:=False, _
                    IsAutoIncrement:=False, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Boolean), _
                    IsPrimaryKey:=False, _
                    HasDefaultValue:=False, _
                    DefaultValue:=Nothing, _
                    IsReadOnly:=False, _
                    IsForeignKey:=False, _
                    FkColumnName:=Nothing, _
                     FkTableName:=Nothing, _
                    NumericPrecision:=255, _
                    NumericScale:=255, _
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
                    CoreDbType:="bit" _
                    )> _
        Public Overridable Property Status() As Nullable(Of Boolean)
            Get
                ' Returns the three-state value unchanged. Callers writing If obj.Status Then get
                ' False when it is Nothing, because VB treats a Nothing Boolean? condition as not
                ' true.
                Return MyClass._Status
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                MyClass._Status = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a not-null int. Unlike AccountId, no foreign key is declared for it, so the
        ''' metadata names no table it points to.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                    ColumnDescription:="", _
                    ColumnName:="EnteredBy", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=4, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
                    IsIdentity:=False, _
                    IsAutoIncrement:=False, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Int32), _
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
                    )> _
        Public Overridable Property EnteredBy() As Nullable(Of Int32)
            Get
                Return MyClass._EnteredBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                MyClass._EnteredBy = value
            End Set
        End Property

        ''' <summary>
        ''' Declared with AllowDbNull True, unlike EnteredBy, so Nothing here corresponds to a null
        ''' the column permits.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                    ColumnDescription:="", _
                    ColumnName:="PassedBy", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=4, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=True, _
                    IsIdentity:=False, _
                    IsAutoIncrement:=False, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Int32), _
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
                    )> _
        Public Overridable Property PassedBy() As Nullable(Of Int32)
            Get
                ' Returns the raw field. No link between PassedBy and PassFlag is enforced: either
                ' can be set without the other.
                Return MyClass._PassedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                MyClass._PassedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a not-null bit column. Like Status, the property can still hold Nothing in
        ''' memory.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, _
                    ColumnDescription:="", _
                    ColumnName:="PassFlag", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=1, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
                    IsIdentity:=False, _
                    IsAutoIncrement:=False, _
                    DataTypeName:=Nothing, _
                    DataType:=GetType(Boolean), _
                    IsPrimaryKey:=False, _
                    HasDefaultValue:=False, _
                    DefaultValue:=Nothing, _
                    IsReadOnly:=False, _
                    IsForeignKey:=False, _
                    FkColumnName:=Nothing, _
                     FkTableName:=Nothing, _
                    NumericPrecision:=255, _
                    NumericScale:=255, _
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
                    CoreDbType:="bit" _
                    )> _
        Public Overridable Property PassFlag() As Nullable(Of Boolean)
            Get
                Return MyClass._PassFlag
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                ' Setting this flag changes no other field. PassedBy, TransactionDate and the
                ' audit fields stay as they were.
                MyClass._PassFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a not-null datetime, independent of InstructionDate. The class keeps no
        ''' ordering between the two dates.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                    ColumnDescription:="", _
                    ColumnName:="TransactionDate", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=8, _
                    IsUnique:=False, _
                    IsKey:=False, _
                    AllowDbNull:=False, _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                    CoreDbType:="datetime" _
                    )> _
        Public Overridable Property TransactionDate() As Nullable(Of DateTime)
            Get
                ' Returns the stored Nullable unchanged. HasValue is False until a value is
                ' assigned.
                Return MyClass._TransactionDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                MyClass._TransactionDate = value
            End Set
        End Property

        ''' <summary>
        ''' Declared nullable. Neither constructor nor any setter fills it, so an instance built
        ''' with the parameterless constructor reports Nothing until a caller assigns it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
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
                    DataType:=GetType(Int32), _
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
                    )> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return MyClass._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                MyClass._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable datetime. It is not stamped with the current time on
        ''' construction; the value is only what a caller supplies.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                    CoreDbType:="datetime" _
                    )> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return MyClass._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' No check that CreatedOn precedes LastModifiedOn or any other date.
                MyClass._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Declared nullable. Changing other properties does not update it, so keeping the audit
        ''' pair current is up to the caller.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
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
                    DataType:=GetType(Int32), _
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
                    )> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return MyClass._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                MyClass._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable datetime with the same precision caveat as InstructionDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                    CoreDbType:="datetime" _
                    )> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return MyClass._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                MyClass._LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable datetime. The class never compares it with the current time or
        ''' any other date, so it has no effect on what the object allows.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                    ColumnDescription:="", _
                    ColumnName:="ValidUpto", _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                    CoreDbType:="datetime" _
                    )> _
        Public Overridable Property ValidUpto() As Nullable(Of DateTime)
            Get
                ' Nothing here is a distinct state from any date value, and the class gives it no
                ' special handling.
                Return MyClass._ValidUpto
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                MyClass._ValidUpto = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable varchar of size 50. It holds free text, unlike the Int32 ids held
        ''' by EnteredBy and PassedBy.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                    ColumnDescription:="", _
                    ColumnName:="InstructionGivenBy", _
                    ColumnOrdinal:=0, _
                    ColumnSize:=50, _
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
                    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                    CoreDbType:="varchar" _
                    )> _
        Public Overridable Property InstructionGivenBy() As String
            Get
                ' Returns the reference as stored, so the caller receives exactly the string that
                ' was assigned.
                Return MyClass._InstructionGivenBy
            End Get
            Set(ByVal value As String)
                ' No trimming or length check, so a value over 50 characters is kept in full in
                ' memory.
                MyClass._InstructionGivenBy = value
            End Set
        End Property

#End Region

    End Class

End Namespace
