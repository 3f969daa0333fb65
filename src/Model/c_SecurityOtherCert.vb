' Holds one row of certificate data as an in-memory object derived from AdEntity: thirteen private
' fields, each exposed through an Overridable property. Each property carries an AdDbColumnInfo
' attribute that records the matching column's name, database type, size, nullability and key
' flags. Values enter in one of two ways: the parameterized constructor writes all the fields at
' once, or the setters write them one at a time. No getter or setter validates, converts or trims
' anything. The limits written in the attributes are therefore not checked by this class; whatever
' fills or saves the object must respect them.
Option Strict On
Imports System
Imports System.Data
Imports System.Data.Common

Namespace Model
''' <summary>
''' Every property is Overridable, so a subclass can intercept reads and writes, but the constructor
''' below writes the fields directly and bypasses any such override.
''' </summary>
Public Class c_SecurityOtherCert
    Inherits AdEntity
    ''' <summary>
    ''' Leaves every field at its default: Nothing for each String, and a Nullable with HasValue
    ''' False for each number and date. A fresh instance therefore has no id, account or amount
    ''' until one is assigned.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are positional and follow the field order from the id through the last-modified
    ''' stamp. Neighbouring parameters often share a type: four Nullable(Of Integer), four strings
    ''' and four dates. Swapping two of the same type compiles without complaint and silently stores
    ''' each value in the wrong field.
    ''' </summary>
    Public Sub New( ByVal securityothercertid As System.Nullable(Of Integer),  ByVal accountid As System.Nullable(Of Integer),  ByVal number As String,  ByVal certtype As String,  ByVal infavourof As String,  ByVal amount As System.Nullable(Of Decimal),  ByVal issuedate As System.Nullable(Of DateTime),  ByVal maturitydate As System.Nullable(Of DateTime),  ByVal remark As String,  ByVal createdby As System.Nullable(Of Integer),  ByVal createdon As System.Nullable(Of DateTime),  ByVal lastmodifiedby As System.Nullable(Of Integer),  ByVal lastmodifiedon As System.Nullable(Of DateTime))
        ' Passing Nothing for a Nullable parameter gives the field no value at all, which is
        ' distinct from zero.
        _SecurityOtherCertId = securityothercertid
        _AccountId = accountid
        _Number = number
        _CertType = certtype
        _InFavourOf = infavourof
        _Amount = amount
        _IssueDate = issuedate
        _MaturityDate = maturitydate
        _Remark = remark
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only, so
    ''' the number is expected to be generated by the database. The setter is still public and
    ''' accepts any value, including Nothing.
    ''' </summary>
    Private _SecurityOtherCertId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityOtherCertId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SecurityOtherCertId() As System.Nullable(Of Integer)
        Get
            Return _SecurityOtherCertId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            ' This replaces the field outright; the setter raises no event and records no change.
            _SecurityOtherCertId = Value
        End Set
    End Property
    ''' <summary>
    ''' The attribute records a non-null int that refers to the AccountId column of b_Account. The
    ''' Nullable type still lets the property hold Nothing, so an instance has no account link until
    ''' one is set.
    ''' </summary>
    Private _AccountId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AccountId = Value
        End Set
    End Property
    ''' <summary>
    ''' Recorded as a nullable varchar of ColumnSize 100. The setter stores the string unchanged, so
    ''' a 150-character number is held in full by this object even though it exceeds that size.
    ''' </summary>
    Private _Number As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Number", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Number() As String
        Get
            Return _Number
        End Get
        Set(ByVal Value As String)
            _Number = Value
        End Set
    End Property
    ''' <summary>
    ''' Free text up to ColumnSize 200 per its attribute. No list of allowed certificate types is
    ''' checked, so any string, an empty one, or Nothing is accepted.
    ''' </summary>
    Private _CertType As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="CertType", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CertType() As String
        Get
            Return _CertType
        End Get
        Set(ByVal Value As String)
            _CertType = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored exactly as given, with the same 200-character nullable varchar description as
    ''' CertType.
    ''' </summary>
    Private _InFavourOf As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="InFavourOf", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property InFavourOf() As String
        Get
            Return _InFavourOf
        End Get
        Set(ByVal Value As String)
            _InFavourOf = Value
        End Set
    End Property
    ''' <summary>
    ''' Mapped to a money column (SqlMoney, ColumnSize 8, NumericPrecision 19) but held as Decimal.
    ''' Money keeps four decimal places, so a value such as 12.345678 is held here at full precision
    ''' but cannot keep all six fraction digits as money. AllowDbNull is False, yet the Nullable
    ''' type permits Nothing.
    ''' </summary>
    Private _Amount As System.Nullable(Of Decimal)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As System.Nullable(Of Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            ' Negative or zero amounts pass through unchanged; the setter applies no range.
            _Amount = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps to SqlDateTime, whose range is narrower than DateTime's. DateTime.MinValue can sit in
    ''' this property but has no datetime-column equivalent. NumericScale 3 matches the three
    ''' fractional-second digits that datetime keeps.
    ''' </summary>
    Private _IssueDate As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="IssueDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property IssueDate() As System.Nullable(Of DateTime)
        Get
            Return _IssueDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _IssueDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Independent of IssueDate: neither setter compares the two, so a maturity earlier than the
    ''' issue date is accepted as given.
    ''' </summary>
    Private _MaturityDate As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property MaturityDate() As System.Nullable(Of DateTime)
        Get
            Return _MaturityDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _MaturityDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Nullable varchar of ColumnSize 200, stored unchanged like the other text fields; the class
    ''' does not trim whitespace.
    ''' </summary>
    Private _Remark As String
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remark", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remark() As String
        Get
            Return _Remark
        End Get
        Set(ByVal Value As String)
            _Remark = Value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are plain nullable values. Nothing
    ''' in this class stamps them, so they hold only what the constructor or a caller assigns.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept exactly as given. The setter never inspects the DateTime's Kind, so local and UTC times
    ''' are stored alike.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Same int shape as CreatedBy. No relation between the two is enforced, so a record can name a
    ''' modifier without a creator.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' May be set earlier than CreatedOn; the class does not order the two timestamps.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' Like every setter here, this accepts Nothing and performs no conversion.
            _LastModifiedOn = Value
        End Set
    End Property
End Class
End Namespace
