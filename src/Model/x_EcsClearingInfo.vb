' Represents one clearing-info record as a plain data object. It holds an amount, a lot credit
' date, several user ids, audit stamps, a Boolean type flag and two account links. Each value sits
' in a private Nullable field behind an Overridable property whose getter and setter only read and
' write that field. The AdDbColumnInfoAttribute on each property records the matching column's
' name, database type, size, nullability and key flags for whatever code reads the attribute. The
' empty constructor leaves every value as Nothing, the other constructor fills all fourteen, and
' no call order is required.
Namespace Model
''' <summary>
''' Summary description for x_EcsClearingInfo.
''' </summary>
Public Class x_EcsClearingInfo
	Inherits AdEntity
#Region "Private members for x_EcsClearingInfo"

    ''' <summary>
    ''' These fourteen fields are the object's only state, and each starts as Nothing (HasValue
    ''' False) until a constructor argument, a setter or a loader assigns it.
    ''' </summary>
    Private _EcsClearingInfoId As Nullable(Of Int32)
    Private _GlobalEcsTransactionId As Nullable(Of Int32)
    ''' <summary>
    ''' Decimal here, although the column metadata on the Amount property describes a money column.
    ''' </summary>
    Private _Amount As Nullable(Of Decimal)
    Private _LotCreditDate As Nullable(Of DateTime)
    ''' <summary>
    ''' User ids are plain Int32 values; nothing in this class checks that they refer to anything.
    ''' </summary>
    Private _EnteredBy As Nullable(Of Int32)
    Private _PassedBy As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
    Private _ExecPassedBy As Nullable(Of Int32)
    ''' <summary>
    ''' A Nullable Boolean has three states (True, False, Nothing), while the Type column is
    ''' described as non-null, so only the first two correspond to a stored value.
    ''' </summary>
    Private _Type As Nullable(Of Boolean)
    Private _AccountHeadId As Nullable(Of Int32)
    Private _AccountId As Nullable(Of Int32)
#End Region

#Region "Default ( Empty ) Class Constuctor for x_EcsClearingInfo"

    ''' <summary>
	''' default constructor
	''' </summary>
	Public Sub New()
	End Sub
#End Region

#Region "Required Fields Only Constructor for x_EcsClearingInfo"

    ''' <summary>
    ''' required (not null and no default) fields only constructor
    ''' </summary>
    Public Sub New(ByVal ecsclearinginfoid As Nullable(Of Int32), ByVal globalecstransactionid As Nullable(Of Int32), ByVal amount As Nullable(Of Decimal), ByVal lotcreditdate As Nullable(Of DateTime), ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal execpassedby As Nullable(Of Int32), ByVal type As Nullable(Of Boolean), ByVal accountheadid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32))

        ' Each parameter is copied straight into its field with no checks or defaults, so a
        ' Nothing argument leaves that field unset. Because all parameters share few types,
        ' positional callers must keep this exact order or values silently land in the wrong
        ' field.
        Me._EcsClearingInfoId = ecsclearinginfoid
        Me._GlobalEcsTransactionId = globalecstransactionid
        Me._Amount = amount
        Me._LotCreditDate = lotcreditdate
        Me._EnteredBy = enteredby
        Me._PassedBy = passedby
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._ExecPassedBy = execpassedby
        Me._Type = type
        Me._AccountHeadId = accountheadid
        ' After this line all fourteen fields are set, so this constructor gives a fully populated
        ' object apart from any arguments passed as Nothing.
        Me._AccountId = accountid
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Marks the key column as identity, auto-increment, primary key, read-only and not null.
    ''' ColumnOrdinal is 0 on every property in this class, so the ordinal does not tell the columns
    ''' apart.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EcsClearingInfoId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property EcsClearingInfoId() As Nullable(Of Int32)
        Get
            ' Returns Nothing on a new object until an id is assigned.
            Return _EcsClearingInfoId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Stores any value given; the read-only and identity flags in the attribute are
            ' metadata and are not enforced by this setter.
            _EcsClearingInfoId = value
        End Set
    End Property

    ''' <summary>
    ''' Described as not null and not a foreign key, so FkTableName and FkColumnName stay Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="GlobalEcsTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property GlobalEcsTransactionId() As Nullable(Of Int32)
        Get
            ' Reading .Value on the result throws InvalidOperationException when no id has been
            ' set.
            Return _GlobalEcsTransactionId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _GlobalEcsTransactionId = value
        End Set
    End Property

    ''' <summary>
    ''' DbType Decimal with SqlMoney as provider type and money as core type, size 8 and precision
    ''' 19; this column allows null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
     Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            ' Callers doing arithmetic should check HasValue first: under Visual Basic's lifted
            ' operators, an unset Amount plus 5D yields Nothing rather than 5.
            Return _Amount
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' No rounding or range check is applied here, so any Decimal is stored exactly as
            ' passed.
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a nullable datetime column with precision 23 and scale 3.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LotCreditDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property LotCreditDate() As Nullable(Of DateTime)
        Get
            ' Returns the stored DateTime unchanged, including its Kind, or Nothing when no date
            ' was set.
            Return _LotCreditDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LotCreditDate = value
        End Set
    End Property

    ''' <summary>
    ''' EnteredBy is the only user-id column described as not null; PassedBy, CreatedBy,
    ''' LastModifiedBy and ExecPassedBy all allow null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property EnteredBy() As Nullable(Of Int32)
        Get
            ' Returns Nothing when unset, even though the column metadata says not null.
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _EnteredBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable column, so Nothing here is a valid stored state.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property PassedBy() As Nullable(Of Int32)
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Stores the value as given; the class does not tie it to EnteredBy or any other
            ' field.
            _PassedBy = value
        End Set
    End Property

    ''' <summary>
    ''' First of four audit columns (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn), all
    ''' described as nullable.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Plain assignment; no user id is filled in automatically.
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime with the same precision and scale metadata as LotCreditDate.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores exactly what the caller passes; no timestamp is generated, so a caller that
            ' never sets it leaves Nothing.
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable user id for the last change, set only by callers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime for the last change, with the same metadata shape as CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
     Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Like CreatedOn, never stamped here; updating it on change is up to the caller.
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable user-id column, separate from PassedBy.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ExecPassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property ExecPassedBy() As Nullable(Of Int32)
        Get
            Return _ExecPassedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Accepts any value, including Nothing, with no link checked against PassedBy.
            _ExecPassedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a non-null bit column of size 1; precision and scale are not used for it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
     Public Overridable Property Type() As Nullable(Of Boolean)
        Get
            ' Reading .Value on an unset flag throws InvalidOperationException, while If(Type,
            ' False) would treat unset as False.
            Return _Type
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _Type = value
        End Set
    End Property

    ''' <summary>
    ''' Described as not null, unlike AccountId, and neither account column is flagged as a foreign
    ''' key.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            ' Returns Nothing on a new object until set.
            Return _AccountHeadId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _AccountHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable account column, so a record may carry an AccountHeadId with no AccountId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
     DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Plain assignment like every other setter in the class; no cross-field rule ties it
            ' to AccountHeadId.
            _AccountId = value
        End Set
    End Property

#End Region


End Class
End Namespace
