' Holds one account PIN record: an identity key, the owning account, an optional login, the PIN
' text, an enabled flag and creation and modification audit stamps. Each value sits in a private
' field and is exposed through an Overridable property. Each property carries an AdDbColumnInfo
' attribute that records the matching database column's name, type, size, nullability and key
' role. The class has no logic beyond storing values and performs no validation, so the column
' rules stated in the attributes are not enforced when values are assigned. Either constructor can
' be used, and the setters can be called in any order.
Imports Pelravia.Bank.Model

Namespace Model
Public Class hd_BankAccountPassword

    ''' <summary>
    ''' Leaves every field at Nothing, so an instance built this way reports no values until its
    ''' properties are assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Copies each argument straight into its backing field, in parameter order, with no checks.
    ''' Passing Nothing for accountid or pin still produces an instance, even though their
    ''' attributes say AllowDbNull:=False.
    ''' </summary>
    Public Sub New(ByVal bankaccountpasswordid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal loginid As Nullable(Of Integer), ByVal pin As String, ByVal enabledisable As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        Me._BankAccountPasswordId = bankaccountpasswordid
        Me._AccountId = accountid
        Me._LoginId = loginid
        Me._Pin = pin
        Me._EnableDisable = enabledisable
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Backing fields for the properties below. The value types are wrapped in Nullable so an
    ''' absent or unloaded column can be held as Nothing rather than as 0 or False.
    ''' </summary>
    Private _BankAccountPasswordId As Nullable(Of Integer)
    Private _AccountId As Nullable(Of Integer)
    Private _LoginId As Nullable(Of Integer)
    Private _Pin As String
    Private _EnableDisable As Nullable(Of Boolean)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment and
    ''' IsReadOnly:=True. The setter itself still accepts any value, including Nothing, so nothing
    ''' on the object stops the key from being overwritten.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, DataType:=GetType(Integer), CoreDbType:="int", ColumnName:="BankAccountPasswordId", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=True, AllowDbNull:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsAutoIncrement:=True, IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property BankAccountPasswordId() As Nullable(Of Integer)
        Get
            Return (Me._BankAccountPasswordId)
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._BankAccountPasswordId = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute declares a non-nullable foreign key to AccountId in b_Account, tying each PIN
    ''' record to one account row; the property holds the number only and does not load or check
    ''' that row.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, DataType:=GetType(Integer), CoreDbType:="int", ColumnName:="AccountId", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", ColumnDescription:="")> _
    Public Overridable Property AccountId() As Nullable(Of Integer)
        Get
            Return (Me._AccountId)
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._AccountId = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute allows null for this column, so a record can exist without a login, and
    ''' Nothing is how the object expresses that.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, DataType:=GetType(Integer), CoreDbType:="int", ColumnName:="LoginId", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property LoginId() As Nullable(Of Integer)
        Get
            Return (Me._LoginId)
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LoginId = value
        End Set
    End Property


    ''' <summary>
    ''' Declared as varchar with ColumnSize:=4 and non-nullable. The property does not trim, pad or
    ''' check length, so a five-character string is kept as given on the object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, DataTypeName:=Nothing, DataType:=GetType(String), CoreDbType:="varchar", ColumnName:="Pin", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), ColumnSize:=4, NumericPrecision:=255, NumericScale:=255, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property Pin() As String
        Get
            Return (Me._Pin)
        End Get
        Set(ByVal value As String)
            Me._Pin = value
        End Set
    End Property


    ''' <summary>
    ''' A bit column declared non-nullable, while the property type still permits Nothing. Nothing
    ''' is distinct from False here, so readers should test HasValue before using Value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, DataTypeName:=Nothing, DataType:=GetType(Boolean), CoreDbType:="bit", ColumnName:="EnableDisable", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), ColumnSize:=1, NumericPrecision:=255, NumericScale:=255, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property EnableDisable() As Nullable(Of Boolean)
        Get
            Return (Me._EnableDisable)
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            Me._EnableDisable = value
        End Set
    End Property


    ''' <summary>
    ''' Audit field held as a nullable int. This class never fills it on its own; whoever builds the
    ''' record has to set it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, DataType:=GetType(Integer), CoreDbType:="int", ColumnName:="CreatedBy", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return (Me._CreatedBy)
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Declared as datetime with precision 23 and scale 3. The property stores whatever DateTime it
    ''' is given, with no rounding or time-zone handling.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), CoreDbType:="datetime", ColumnName:="CreatedOn", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnSize:=8, NumericPrecision:=23, NumericScale:=3, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return (Me._CreatedOn)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Paired with LastModifiedOn. Neither stamp changes when other properties are set, so an
    ''' update's author and time have to be assigned explicitly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, DataTypeName:=Nothing, DataType:=GetType(Integer), CoreDbType:="int", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return (Me._LastModifiedBy)
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable datetime like CreatedOn; Nothing here means the object carries no recorded
    ''' modification time.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), CoreDbType:="datetime", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, IsUnique:=False, IsKey:=False, IsIdentity:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnSize:=8, NumericPrecision:=23, NumericScale:=3, IsAutoIncrement:=False, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, ColumnDescription:="")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return (Me._LastModifiedOn)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property


End Class
End Namespace
