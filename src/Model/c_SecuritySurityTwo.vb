' Holds one row of a database table as an in-memory object: ten private fields, each exposed
' through an Overridable property whose attribute records the column's name, database type, size
' and flags such as primary key, identity and nullability. Values enter either through the
' ten-argument constructor, which copies its arguments into the fields by position, or through the
' property setters after the empty constructor. They leave only through the getters. No member
' validates, converts or reads another member, so each field is touched only by its own property
' and the constructor, and calls need no particular order. Nullable value types let every numeric
' and date column hold Nothing for a missing value.
Imports Pelravia.Dalc

Namespace Model
Public Class c_SecuritySurityTwo
    Inherits AdEntity


    ''' <summary>
    ''' Backing field for the key column. It is Nothing after the empty constructor until a caller
    ''' or the full constructor assigns it.
    ''' </summary>
    Private _SecuritySurityTwoId As System.Nullable(Of Integer)
    Private _AccountId As System.Nullable(Of Integer)
    Private _Name As String
    Private _Address As String
    ''' <summary>
    ''' Kept as a Nullable Decimal to match the money column on its property, so a missing amount is
    ''' Nothing rather than zero.
    ''' </summary>
    Private _NetMean As System.Nullable(Of Decimal)
    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' The audit dates are Nullable DateTime, so an object built with the empty constructor reports
    ''' HasValue False instead of DateTime.MinValue.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _Remarks As String

    ''' <summary>
    ''' Leaves every field at its default: Nothing for the three strings and HasValue False for the
    ''' seven Nullable fields.
    ''' </summary>
    Public Sub New()
    End Sub 'New

    ''' <summary>
    ''' Arguments are matched purely by position. createdby and lastmodifiedby share a type, as do
    ''' createdon and lastmodifiedon, so swapping either pair still compiles and silently stores the
    ''' values in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal securitysuritytwoid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal name As String, ByVal address As String, ByVal netmean As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal remarks As String)
        _SecuritySurityTwoId = securitysuritytwoid
        _AccountId = accountid
        _Name = name
        _Address = address
        _NetMean = netmean
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _Remarks = remarks
    End Sub 'New

    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only, with
    ''' AllowDbNull False. Every attribute in this class passes ColumnOrdinal 0, so the columns are
    ''' told apart only by ColumnName.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.Int32, ColumnName:="SecuritySurityTwoId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(10, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property SecuritySurityTwoId() As System.Nullable(Of Integer)
        Get
            Return _SecuritySurityTwoId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' The setter stores any value, including Nothing, even though the attribute calls the
            ' column read-only. The class itself enforces none of these flags.
            _SecuritySurityTwoId = value
        End Set
    End Property

    ''' <summary>
    ''' AllowDbNull is False here while the property type is nullable. Assigning Nothing is accepted
    ''' without complaint, so any rule that an account must be present has to be checked outside
    ''' this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.Int32, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(10, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountId = value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 200 is recorded only as metadata. The setter keeps a longer string unchanged, so
    ''' a 250-character name stays whole in this object.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.[String], ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(255, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Name() As [String]
        Get
            Return _Name
        End Get
        Set(ByVal value As [String])
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Same shape as Name: a varchar column of size 200 that allows nulls, with no trimming or
    ''' length check in the setter.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.[String], ColumnName:="Address", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(255, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Address() As [String]
        Get
            Return _Address
        End Get
        Set(ByVal value As [String])
            _Address = value
        End Set
    End Property

    ''' <summary>
    ''' Declared with DbType Decimal, but with provider type SqlMoney and core type money. The
    ''' attribute records ColumnSize 8 and NumericPrecision 19, where the int columns record size 4
    ''' and precision 10.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.[Decimal], ColumnName:="NetMean", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Decimal]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(19, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property NetMean() As System.Nullable(Of [Decimal])
        Get
            Return _NetMean
        End Get
        Set(ByVal value As System.Nullable(Of [Decimal]))
            _NetMean = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are plain nullable integers with IsForeignKey False. Nothing
    ''' here ties them to another table or fills them in automatically.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.Int32, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(10, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The datetime columns record NumericPrecision 23 and NumericScale 3, the only attributes in
    ''' this class whose scale is not 255.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.DateTime, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(23, Byte), NumericScale:=CType(3, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Setting any other property does not touch LastModifiedBy or LastModifiedOn. Both keep
    ''' whatever was last assigned until a caller changes them.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.Int32, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(10, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Paired with LastModifiedBy. It allows nulls and has no default value, so an object that has
    ''' never been modified can carry Nothing in both.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.DateTime, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(23, Byte), NumericScale:=CType(3, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Another nullable varchar of size 200. Nothing and an empty string are stored as given and
    ''' are not treated as the same value here.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnDescription:=Nothing, DbType:=DbType.[String], ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CType(255, Byte), NumericScale:=CType(255, Byte), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Remarks() As [String]
        Get
            Return _Remarks
        End Get
        Set(ByVal value As [String])
            _Remarks = value
        End Set
    End Property

End Class 'c_SecuritySurityTwo
End Namespace
