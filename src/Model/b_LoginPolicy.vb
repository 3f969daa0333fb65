' Holds one row of login and password policy settings as a plain data object with thirteen values,
' each tied to a database column by the AdDbColumnInfoAttribute on its property. Every value is a
' Nullable, so a NULL column or a value never set stays distinct from zero or False. The class has
' no validation or behaviour of its own. Callers either use the empty constructor and then set
' properties one by one, or pass all thirteen values at once to the second constructor, which
' writes the backing fields directly.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary

Namespace Model


''' <summary>
''' Adds only the policy columns on top of AdEntity; in this code the sole link to the base class is
''' the MyBase.New call in the full constructor.
''' </summary>
Public Class b_LoginPolicy
    Inherits AdEntity

#Region "Member Variables"
    ''' <summary>
    ''' Stays Nothing after the empty constructor; its attribute marks the column as an identity, so
    ''' the database generates the number rather than the caller.
    ''' </summary>
    Private _LoginPolicyId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Backs the only column in this class whose attribute has IsPrimaryKey set to True, so this
    ''' date, not the numeric id, is the declared key of a policy row.
    ''' </summary>
    Private _ApplicableDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' This field and the six integer fields after it map to columns with AllowDbNull True, so
    ''' Nothing here matches a NULL in the row rather than a limit of zero.
    ''' </summary>
    Private _MaximumLoginAttempt As System.Nullable(Of Int32)
    Private _PassExpiryDays As System.Nullable(Of Int32)
    Private _PassExpiryAlertDays As System.Nullable(Of Int32)
    Private _PassMinLength As System.Nullable(Of Int32)
    Private _PassMaxLength As System.Nullable(Of Int32)
    Private _UserNameMinLength As System.Nullable(Of Int32)
    Private _UserNameMaxLength As System.Nullable(Of Int32)
    ''' <summary>
    ''' The four Boolean flags map to nullable bit columns and so have three states: True, False or
    ''' Nothing. Reading Value while HasValue is False throws InvalidOperationException, so readers
    ''' must check HasValue first or use GetValueOrDefault.
    ''' </summary>
    Private _IsPasswordSmallChar As System.Nullable(Of Boolean)
    Private _IsPasswordCapitalChar As System.Nullable(Of Boolean)
    Private _IsPasswordNumericChar As System.Nullable(Of Boolean)
    Private _IsPasswordSpecialChar As System.Nullable(Of Boolean)
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' IsIdentity, IsAutoIncrement and IsReadOnly are True here while IsPrimaryKey is False.
    ''' AllowDbNull is False, yet the property type still allows Nothing, so an object can hold no
    ''' id even though the column itself cannot be NULL.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoginPolicyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoginPolicyId() As System.Nullable(Of Int32)
        Get
            Return _LoginPolicyId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Plain pass-through with no range check. Because the property is Overridable, a
            ' subclass could add checks, but the full constructor assigns _LoginPolicyId directly
            ' and would not run such an override.
            _LoginPolicyId = value
        End Set
    End Property
    ''' <summary>
    ''' The declared key column: AllowDbNull is False, and the size, precision and scale describe an
    ''' SQL Server datetime, which stores time only to a few milliseconds rather than the full tick
    ''' precision of a .NET DateTime.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ApplicableDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ApplicableDate() As System.Nullable(Of DateTime)
        Get
            Return _ApplicableDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _ApplicableDate = value
        End Set
    End Property
    ''' <summary>
    ''' ColumnOrdinal is 0 on every column attribute in this class, so column order cannot be worked
    ''' out from this value; each column is told apart only by ColumnName.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MaximumLoginAttempt", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MaximumLoginAttempt() As System.Nullable(Of Int32)
        Get
            Return _MaximumLoginAttempt
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Stored as given: zero or a negative count is accepted, and Nothing clears the limit
            ' back to NULL.
            _MaximumLoginAttempt = value
        End Set
    End Property
    ''' <summary>
    ''' PassExpiryDays and PassExpiryAlertDays are set independently; for example, 30 and 45 are
    ''' both accepted together, because nothing here compares the two.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassExpiryDays", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassExpiryDays() As System.Nullable(Of Int32)
        Get
            Return _PassExpiryDays
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _PassExpiryDays = value
        End Set
    End Property
    ''' <summary>
    ''' Same nullable int column shape as PassExpiryDays; any relation between the two numbers has
    ''' to be enforced outside this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassExpiryAlertDays", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassExpiryAlertDays() As System.Nullable(Of Int32)
        Get
            Return _PassExpiryAlertDays
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _PassExpiryAlertDays = value
        End Set
    End Property
    ''' <summary>
    ''' Minimum and maximum lengths are kept apart; a PassMinLength of 12 with a PassMaxLength of 8
    ''' is held exactly as set, since no setter compares them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassMinLength", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassMinLength() As System.Nullable(Of Int32)
        Get
            Return _PassMinLength
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _PassMinLength = value
        End Set
    End Property
    ''' <summary>
    ''' Matches PassMinLength in type and column metadata; setting either one never changes the
    ''' other.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassMaxLength", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassMaxLength() As System.Nullable(Of Int32)
        Get
            Return _PassMaxLength
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _PassMaxLength = value
        End Set
    End Property
    ''' <summary>
    ''' The user name bounds follow the same pattern as the password bounds: two independent
    ''' nullable ints with no cross-check between them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="UserNameMinLength", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property UserNameMinLength() As System.Nullable(Of Int32)
        Get
            Return _UserNameMinLength
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _UserNameMinLength = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing leaves this bound unset, distinct from a maximum of 0.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="UserNameMaxLength", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
    Public Overridable Property UserNameMaxLength() As System.Nullable(Of Int32)
        Get
            Return _UserNameMaxLength
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _UserNameMaxLength = value
        End Set
    End Property
    ''' <summary>
    ''' DbType.Boolean with a size-1 bit column and SqlBoolean as the provider type; a NULL bit
    ''' corresponds to Nothing here, not False.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsPasswordSmallChar", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsPasswordSmallChar() As System.Nullable(Of Boolean)
        Get
            Return _IsPasswordSmallChar
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsPasswordSmallChar = value
        End Set
    End Property
    ''' <summary>
    ''' Same three-state bit mapping as IsPasswordSmallChar.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsPasswordCapitalChar", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsPasswordCapitalChar() As System.Nullable(Of Boolean)
        Get
            Return _IsPasswordCapitalChar
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsPasswordCapitalChar = value
        End Set
    End Property
    ''' <summary>
    ''' Same three-state bit mapping as the other password character flags.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsPasswordNumericChar", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsPasswordNumericChar() As System.Nullable(Of Boolean)
        Get
            Return _IsPasswordNumericChar
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsPasswordNumericChar = value
        End Set
    End Property
    ''' <summary>
    ''' The last of the four flags; setting all four to True or all to Nothing is held without any
    ''' check.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsPasswordSpecialChar", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsPasswordSpecialChar() As System.Nullable(Of Boolean)
        Get
            Return _IsPasswordSpecialChar
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsPasswordSpecialChar = value
        End Set
    End Property


#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves every property Nothing; for example, New b_LoginPolicy().MaximumLoginAttempt.HasValue
    ''' is False until a value is assigned.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are matched by position, and nine of them are Nullable(Of Int32), so swapped
    ''' integers still compile. For example, passing 8 then 12 where PassMinLength then
    ''' PassMaxLength are expected yields a minimum of 8 and a maximum of 12, with no error either
    ''' way.
    ''' </summary>
    Public Sub New(ByVal loginpolicyid As System.Nullable(Of Int32), ByVal applicabledate As System.Nullable(Of DateTime), ByVal maximumloginattempt As System.Nullable(Of Int32), ByVal passexpirydays As System.Nullable(Of Int32), ByVal passexpiryalertdays As System.Nullable(Of Int32), ByVal passminlength As System.Nullable(Of Int32), ByVal passmaxlength As System.Nullable(Of Int32), ByVal usernameminlength As System.Nullable(Of Int32), ByVal usernamemaxlength As System.Nullable(Of Int32), ByVal ispasswordsmallchar As System.Nullable(Of Boolean), ByVal ispasswordcapitalchar As System.Nullable(Of Boolean), ByVal ispasswordnumericchar As System.Nullable(Of Boolean), ByVal ispasswordspecialchar As System.Nullable(Of Boolean))
        ' Runs the AdEntity constructor before any policy field is set.
        MyBase.New()
        ' Writes the backing fields rather than the properties, so setters overridden in a
        ' subclass are not called during construction.
        _LoginPolicyId = loginpolicyid
        _ApplicableDate = applicabledate
        _MaximumLoginAttempt = maximumloginattempt
        _PassExpiryDays = passexpirydays
        _PassExpiryAlertDays = passexpiryalertdays
        _PassMinLength = passminlength
        _PassMaxLength = passmaxlength
        _UserNameMinLength = usernameminlength
        _UserNameMaxLength = usernamemaxlength
        ' Boolean arguments pass through unchanged, so Nothing keeps a flag in its NULL state
        ' rather than turning it into False.
        _IsPasswordSmallChar = ispasswordsmallchar
        _IsPasswordCapitalChar = ispasswordcapitalchar
        _IsPasswordNumericChar = ispasswordnumericchar
        _IsPasswordSpecialChar = ispasswordspecialchar
    End Sub
#End Region

End Class

End Namespace
