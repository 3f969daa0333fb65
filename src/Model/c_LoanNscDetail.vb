' Holds one record's values as a plain in-memory object. It has twelve nullable fields, two
' constructors that either leave every field unset or fill all twelve by position, and one
' overridable property per field. Each property carries an AdDbColumnInfoAttribute that records
' its column name, database type, size, and key and nullability flags, so each value is paired
' with column metadata. No member validates, converts or relates values: a getter returns exactly
' what was last stored, and instances share no state.
Imports System

Namespace Model
''' <summary>
''' Instances are mutable through every property. Because the class is not NotInheritable and each
''' property is Overridable, a subclass can replace any getter or setter while keeping the attribute
''' metadata declared here.
''' </summary>
Public Class c_LoanNscDetail

#Region " Class Member Declarations "
    ''' <summary>
    ''' Value-type fields use System.Nullable so an unset value reads as Nothing rather than 0 or
    ''' Date.MinValue. After the parameterless constructor, every field, including the String
    ''' _CertificateNo, is Nothing.
    ''' </summary>
    Private _LoanNscDetailId, _AccountId As System.Nullable(Of Integer), _NSCAmount, _MaturityAmount, _LienAmount As System.Nullable(Of Decimal), _CertificateNo As String, _DepositDate, _MaturityDate As System.Nullable(Of Date), _CreatedBy, _LastModifiedBy As System.Nullable(Of Integer), _CreatedOn, _LastModifiedOn As System.Nullable(Of Date)
#End Region

    ''' <summary>
    ''' Leaves all twelve fields at Nothing, so callers set properties one at a time afterwards.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and follow a different order from the field declaration: amount,
    ''' certificate, the two dates, maturity and lien amounts, then each By/On audit pair. For
    ''' example, New(Nothing, 7, 500D, "X", ...) sets AccountId to 7 and NSCAmount to 500. Swapping
    ''' createdby and createdon would not compile, since their types differ. Swapping two Decimal or
    ''' two Date arguments would compile silently.
    ''' </summary>
    Public Sub New(ByVal loannscdetailid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal nscamount As System.Nullable(Of Decimal), ByVal certificateno As String, ByVal depositdate As System.Nullable(Of Date), ByVal maturitydate As System.Nullable(Of Date), ByVal maturityamount As System.Nullable(Of Decimal), ByVal lienamount As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        _LoanNscDetailId = loannscdetailid
        _AccountId = accountid
        _NSCAmount = nscamount
        _CertificateNo = certificateno
        _DepositDate = depositdate
        _MaturityDate = maturitydate
        _MaturityAmount = maturityamount
        _LienAmount = lienamount
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#Region " Class Property Declarations "

    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only. The
    ''' setter still stores any value given, because nothing in this class enforces the read-only
    ''' flag.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="LoanNscDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanNscDetailId() As System.Nullable(Of Integer)
        Get
            Return _LoanNscDetailId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LoanNscDetailId = Value
        End Set
    End Property

    ''' <summary>
    ''' The metadata declares a foreign key to AccountId in b_Account. The setter does not check
    ''' that link, so a value such as 99 is kept even if no matching account exists.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _AccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a money column with AllowDbNull:=False. The Nullable type still lets this property
    ''' hold Nothing, and the setter does no rounding, so 10.12345 stays 10.12345 in the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="NSCAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property NSCAmount() As System.Nullable(Of Decimal)
        Get
            Return _NSCAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _NSCAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' The metadata gives a varchar column of size 20. The setter does not check length, so a
    ''' 25-character string is stored unchanged here, and Nothing is accepted despite
    ''' AllowDbNull:=False.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="CertificateNo", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property CertificateNo() As String
        Get
            Return _CertificateNo
        End Get
        Set(ByVal Value As String)
            _CertificateNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a datetime column that does not allow nulls. The full Date value, including its
    ''' time part, is stored as given.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DepositDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property DepositDate() As System.Nullable(Of Date)
        Get
            Return _DepositDate
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _DepositDate = Value
        End Set
    End Property

    ''' <summary>
    ''' No code here compares this value with DepositDate, so a MaturityDate earlier than the
    ''' deposit is stored without complaint.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property MaturityDate() As System.Nullable(Of Date)
        Get
            Return _MaturityDate
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _MaturityDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of NSCAmount. No interest or maturity calculation happens in this
    ''' class, so any decimal given is kept as is.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="MaturityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property MaturityAmount() As System.Nullable(Of Decimal)
        Get
            Return _MaturityAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _MaturityAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to a money column like NSCAmount. Nothing here compares the two amounts, so a lien
    ''' larger than NSCAmount is accepted.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="LienAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property LienAmount() As System.Nullable(Of Decimal)
        Get
            Return _LienAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _LienAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the first of four audit columns, and they are the only ones whose metadata sets
    ''' AllowDbNull:=True. Here Nothing in the property has a matching nullable column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' This is paired with CreatedBy. Neither setter fills the other, so each must be assigned on
    ''' its own or passed through the full constructor.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' This audit column allows nulls like CreatedBy. Setting it does not touch LastModifiedOn, so
    ''' the caller keeps the pair consistent.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Int32], ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the last audit column and also allows nulls. No setter in the class updates it
    ''' automatically when another property changes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
