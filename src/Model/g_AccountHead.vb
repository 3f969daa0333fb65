Imports System.Data.SqlTypes
Namespace Model
''' <summary>
''' Entity class of Table - g_AccountHead 
''' </summary>
''''<remarks>
'''Responsible for keeping information of g_AccountHead
'''created on 02-29-2012 06:45:10
'''</remarks> 
Public Class g_AccountHead
    Inherits AdEntity
#Region " Constructors "

    ''' <summary>
    ''' Initializes a new instance of the <see cref="g_AccountHead" /> class.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="g_AccountHead" /> class.
    ''' </summary>
    Public Sub New(ByVal accountheadid As System.Nullable(Of Integer), ByVal parentaccountheadid As System.Nullable(Of Integer), ByVal accountheadcode As String, _
            ByVal position As String, ByVal accountcode As String, ByVal accountcategory As String, _
            ByVal headname As String, ByVal sumuphead As System.Nullable(Of Boolean), ByVal mappedaccountheadid As System.Nullable(Of Integer), _
            ByVal accounttypecode As System.Nullable(Of Integer), ByVal allowbranchtransaction As System.Nullable(Of Boolean), ByVal isstandardaccount As System.Nullable(Of Boolean), _
            ByVal allowinterbranchtransaction As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), _
            ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal mappedpenalaccountheadid As System.Nullable(Of Integer), _
            ByVal isactive As System.Nullable(Of Boolean), ByVal notesid As System.Nullable(Of Integer))
        ' Each argument goes straight into its backing field, not through the Overridable
        ' property, so a derived class that overrides a setter never sees these values pass
        ' through its override. The parameter order follows the order the properties are declared
        ' in. Many neighbouring parameters share a type (Nullable(Of Integer), Nullable(Of
        ' Boolean)), so two swapped positional arguments still compile and land in the wrong
        ' columns. The parameterless constructor leaves every field Nothing.
        Me._AccountHeadId = accountheadid
        Me._ParentAccountHeadId = parentaccountheadid
        Me._AccountHeadCode = accountheadcode
        Me._Position = position
        Me._AccountCode = accountcode
        Me._AccountCategory = accountcategory
        Me._HeadName = headname
        Me._SumUpHead = sumuphead
        Me._MappedAccountHeadId = mappedaccountheadid
        Me._AccountTypeCode = accounttypecode
        Me._AllowBranchTransaction = allowbranchtransaction
        Me._IsStandardAccount = isstandardaccount
        Me._AllowInterBranchTransaction = allowinterbranchtransaction
        Me._CreatedBy = createdby
        ' The parameter is declared as Date and the field as DateTime. In Visual Basic these are
        ' the same type, so no conversion happens.
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
        Me._MappedPenalAccountHeadId = mappedpenalaccountheadid
        Me._IsActive = isactive
        Me._NotesId = notesid
    End Sub

#End Region

    ''' <summary>
    ''' The column metadata marks this as the primary key, identity, auto-increment and read-only,
    ''' so the number comes from the database. The nullable type is what lets a new, unsaved record
    ''' exist without one, even though the column itself does not allow null. The setter is still
    ''' public and stores any value it is given.
    ''' </summary>
    Private _AccountHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Holds the primary key.
    ''' </summary>
    ''' <value> This value is AccountHeadId as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)

        Get

            Return Me._AccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            ' Like every setter in this class, this stores the value without any check. Sizes,
            ' null rules and allowed values given in the column metadata are not enforced on the
            ' object; they first meet the value at the database.
            Me._AccountHeadId = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable. Unlike NotesId, the metadata does not declare it a foreign key, and nothing in
    ''' this class compares it with any AccountHeadId.
    ''' </summary>
    Private _ParentAccountHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is ParentAccountHeadId as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ParentAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ParentAccountHeadId() As System.Nullable(Of Integer)

        Get

            Return Me._ParentAccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._ParentAccountHeadId = value
        End Set
    End Property


    ''' <summary>
    ''' The column metadata gives char of size 5, not nullable. The String field can still hold
    ''' Nothing or more than five characters, because nothing here checks either limit. SQL Server
    ''' char is fixed width, so a shorter code comes back padded with trailing spaces: "12" is read
    ''' back as "12   ", and an exact string comparison with the unpadded value then fails.
    ''' </summary>
    Private _AccountHeadCode As String
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is AccountHeadCode as String</value>
    ''' <returns>Returns a value of type of String.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="AccountHeadCode", ColumnOrdinal:=0, ColumnSize:=5, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
    Public Overridable Property AccountHeadCode() As String

        Get

            Return Me._AccountHeadCode
        End Get
        Set(ByVal value As String)

            Me._AccountHeadCode = value
        End Set
    End Property


    ''' <summary>
    ''' Fixed-width char of 20, not nullable. A stored position reads back padded with trailing
    ''' spaces to 20 characters, the same way AccountHeadCode pads to 5.
    ''' </summary>
    Private _Position As String
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is Position as String</value>
    ''' <returns>Returns a value of type of String.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Position", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
    Public Overridable Property Position() As String

        Get

            Return Me._Position
        End Get
        Set(ByVal value As String)

            Me._Position = value
        End Set
    End Property


    ''' <summary>
    ''' char of size 5, not nullable. It follows the same padding rule as AccountHeadCode: "7" reads
    ''' back as "7    ".
    ''' </summary>
    Private _AccountCode As String
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is AccountCode as String</value>
    ''' <returns>Returns a value of type of String.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="AccountCode", ColumnOrdinal:=0, ColumnSize:=5, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
    Public Overridable Property AccountCode() As String

        Get

            Return Me._AccountCode
        End Get
        Set(ByVal value As String)

            Me._AccountCode = value
        End Set
    End Property


    ''' <summary>
    ''' The column holds one character and may be null. Its description lists the accepted letters
    ''' D, G, L, A, I, O, E, V, B. The setter does not check a value against that list or its
    ''' length, and Nothing is allowed, so readers must handle a missing category.
    ''' </summary>
    Private _AccountCategory As String
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is AccountCategory as String</value>
    ''' <returns>Returns a value of type of String.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="D,G,L,A,I,O,E,V,B", ColumnName:="AccountCategory", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
    Public Overridable Property AccountCategory() As String

        Get

            Return Me._AccountCategory
        End Get
        Set(ByVal value As String)

            Me._AccountCategory = value
        End Set
    End Property


    ''' <summary>
    ''' varchar of 100, not nullable. varchar keeps the value as stored, with no padding, but a name
    ''' longer than 100 characters does not fit the column, and the setter does not shorten it.
    ''' </summary>
    Private _HeadName As String
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is HeadName as String</value>
    ''' <returns>Returns a value of type of String.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="HeadName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property HeadName() As String

        Get

            Return Me._HeadName
        End Get
        Set(ByVal value As String)

            Me._HeadName = value
        End Set
    End Property


    ''' <summary>
    ''' Every Boolean flag in this class maps to a nullable bit column, so each has three states.
    ''' Nothing is not False. Reading Value while HasValue is False throws
    ''' InvalidOperationException, so callers must test HasValue or use GetValueOrDefault.
    ''' </summary>
    Private _SumUpHead As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is SumUpHead as Boolean</value>
    ''' <returns>Returns a value of type of Boolean.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="SumUpHead", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property SumUpHead() As System.Nullable(Of Boolean)

        Get

            Return Me._SumUpHead
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))

            Me._SumUpHead = value
        End Set
    End Property


    ''' <summary>
    ''' The column description calls this the profit and loss head. It is nullable, and the metadata
    ''' declares no foreign key for it.
    ''' </summary>
    Private _MappedAccountHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is MappedAccountHeadId as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="profit and loss head", ColumnName:="MappedAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MappedAccountHeadId() As System.Nullable(Of Integer)

        Get

            Return Me._MappedAccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._MappedAccountHeadId = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable Integer. The metadata gives no list of allowed values, and the setter takes any
    ''' value.
    ''' </summary>
    Private _AccountTypeCode As System.Nullable(Of Integer)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is AccountTypeCode as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountTypeCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountTypeCode() As System.Nullable(Of Integer)

        Get

            Return Me._AccountTypeCode
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._AccountTypeCode = value
        End Set
    End Property


    ''' <summary>
    ''' Nothing here is a separate state from False. See SumUpHead.
    ''' </summary>
    Private _AllowBranchTransaction As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is AllowBranchTransaction as Boolean</value>
    ''' <returns>Returns a value of type of Boolean.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="AllowBranchTransaction", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property AllowBranchTransaction() As System.Nullable(Of Boolean)

        Get

            Return Me._AllowBranchTransaction
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))

            Me._AllowBranchTransaction = value
        End Set
    End Property


    ''' <summary>
    ''' Nothing here is a separate state from False. See SumUpHead.
    ''' </summary>
    Private _IsStandardAccount As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is IsStandardAccount as Boolean</value>
    ''' <returns>Returns a value of type of Boolean.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsStandardAccount", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsStandardAccount() As System.Nullable(Of Boolean)

        Get

            Return Me._IsStandardAccount
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))

            Me._IsStandardAccount = value
        End Set
    End Property


    ''' <summary>
    ''' Nothing here is a separate state from False. It is set independently of
    ''' AllowBranchTransaction; this class keeps no rule between the two flags.
    ''' </summary>
    Private _AllowInterBranchTransaction As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is AllowInterBranchTransaction as Boolean</value>
    ''' <returns>Returns a value of type of Boolean.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="AllowInterBranchTransaction", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property AllowInterBranchTransaction() As System.Nullable(Of Boolean)

        Get

            Return Me._AllowInterBranchTransaction
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))

            Me._AllowInterBranchTransaction = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable user id. The metadata declares no foreign key, and this class never sets the value
    ''' itself.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' Holds the user id who entered the record.
    ''' </summary>
    ''' <value> This value is CreatedBy as Integer</value>
    ''' <remarks>Sample data --  Holds the user id who entered the record. </remarks>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Holds the user id who entered the record.", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)

        Get

            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._CreatedBy = value
        End Set
    End Property


    ''' <summary>
    ''' CoreDbType and SqlDateTime mark this as SQL Server datetime. That type's earliest allowed
    ''' date is far later than DateTime.MinValue, so an uninitialised DateTime cannot be written. It
    ''' also rounds the time to steps of .000, .003 or .007 seconds, so a value read back can differ
    ''' by a few milliseconds from the one set here. Precision 23 and scale 3 are the digits that
    ''' type reports.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Holds the date on which record created.
    ''' </summary>
    ''' <value> This value is CreatedOn as DateTime</value>
    ''' <remarks>Sample data --  Holds the date on which record created. </remarks>
    ''' <returns>Returns a value of type of DateTime.</returns>
    ''' <history>
    ''' created on 02-29-2012
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="Holds the date on which record created.", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)

        Get

            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))

            Me._CreatedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable user id, never set by this class itself. It is written only by the constructor or
    ''' the setter.
    ''' </summary>
    Private _LastModifyBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is LastModifyBy as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)

        Get

            Return Me._LastModifyBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._LastModifyBy = value
        End Set
    End Property


    ''' <summary>
    ''' Same datetime limits as CreatedOn. Setting other properties does not touch this field or
    ''' LastModifyBy; it changes only when assigned.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Holds the date on which record last modified.
    ''' </summary>
    ''' <value> This value is LastModifiedOn as DateTime</value>
    ''' <remarks>Sample data --  Holds the date on which record last modified. </remarks>
    ''' <returns>Returns a value of type of DateTime.</returns>
    ''' <history>
    ''' created on 02-29-2012
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="Holds the date on which record last modified.", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)

        Get

            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))

            Me._LastModifiedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable, and declared in the metadata as neither a foreign key nor unique.
    ''' </summary>
    Private _MappedPenalAccountHeadId As System.Nullable(Of Integer)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is MappedPenalAccountHeadId as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MappedPenalAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MappedPenalAccountHeadId() As System.Nullable(Of Integer)

        Get

            Return Me._MappedPenalAccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._MappedPenalAccountHeadId = value
        End Set
    End Property


    ''' <summary>
    ''' Nothing is a third state beside True and False. In Visual Basic, an If on IsActive = True
    ''' treats Nothing as not met, and so does an If on IsActive = False. A head with no value
    ''' therefore falls out of both branches.
    ''' </summary>
    Private _IsActive As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is IsActive as Boolean</value>
    ''' <returns>Returns a value of type of Boolean.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsActive() As System.Nullable(Of Boolean)

        Get

            Return Me._IsActive
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))

            Me._IsActive = value
        End Set
    End Property


    ''' <summary>
    ''' This is the only column the metadata declares as a foreign key: it refers to NotesId in
    ''' g_Notes. It is nullable, so a head can carry no notes link at all.
    ''' </summary>
    Private _NotesId As System.Nullable(Of Integer)
    ''' <summary>
    ''' ChildSample Description
    ''' </summary>
    ''' <value> This value is NotesId as Integer</value>
    ''' <returns>Returns a value of type of Integer.</returns>
    ''' <history>
    ''' created on 02-29-2012--By -- BT-Migartion-Tool
    ''' </history>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NotesId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="NotesId", FkTableName:="g_Notes", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NotesId() As System.Nullable(Of Integer)

        Get

            Return Me._NotesId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))

            Me._NotesId = value
        End Set
    End Property

End Class
End Namespace
