' Holds one database row as eight nullable fields, each exposed through an Overridable property
' whose AdDbColumnInfo attribute records the column's name, DbType, size, nullability, key and
' identity flags, and provider SQL type. Values arrive either one at a time through the setters or
' all together through the eight-argument constructor, which writes the backing fields directly.
' The class inherits AdEntity. It does no validation, conversion or change tracking itself, so
' each getter returns exactly what was last stored.
Imports Pelravia.Practices.Framework.DataAccessComponent.DataModelAttributes
Imports System.Data.Common

Namespace Model
Public Class b_ExtCounter
    Inherits AdEntity

#Region " Property bank "

    ''' <summary>
    ''' Nullable, so an instance built with the parameterless constructor starts with Nothing here
    ''' rather than a key value.
    ''' </summary>
    Private _ExtCounterId As System.Nullable(Of Int32)

    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment, read-only and
    ''' non-null. The setter below still accepts any value, including Nothing, so nothing in this
    ''' class prevents callers from assigning a key.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ExtCounterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ExtCounterId() As System.Nullable(Of Int32)
        Get
            ' For a field, MyClass reads the same storage Me would. Because the property is
            ' Overridable, a derived class can replace this getter while the constructor keeps
            ' using the field.
            Return MyClass._ExtCounterId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            MyClass._ExtCounterId = Value
        End Set
    End Property

    Private _ExtCounterName As String

    ''' <summary>
    ''' ColumnSize 1000 and AllowDbNull False only describe the varchar column. The setter checks
    ''' neither length nor null, so a longer or missing value passes through untouched.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ExtCounterName", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ExtCounterName() As String
        Get
            Return MyClass._ExtCounterName
        End Get
        Set(ByVal Value As String)
            MyClass._ExtCounterName = Value
        End Set
    End Property

    Private _ExtCounterAddress As String

    ''' <summary>
    ''' Same metadata as ExtCounterName apart from the column name: a 1000-character, non-null
    ''' varchar, with no check in the setter.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ExtCounterAddress", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ExtCounterAddress() As String
        Get
            Return MyClass._ExtCounterAddress
        End Get
        Set(ByVal Value As String)
            MyClass._ExtCounterAddress = Value
        End Set
    End Property

    ''' <summary>
    ''' This starts four audit-style columns, two Int32 and two DateTime. Unlike name and address,
    ''' they are declared AllowDbNull True, so Nothing here matches the column's own nullability.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)

    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return MyClass._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            MyClass._CreatedBy = Value
        End Set
    End Property

    Private _CreatedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' NumericPrecision 23 and NumericScale 3 are the figures the attribute carries for the SQL
    ''' datetime column. The DateTime stored here is kept unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return MyClass._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            MyClass._CreatedOn = Value
        End Set
    End Property

    Private _LastModifiedBy As System.Nullable(Of Int32)

    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return MyClass._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            MyClass._LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Same column description as CreatedOn except for the column name.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return MyClass._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            MyClass._LastModifiedOn = Value
        End Set
    End Property

    Private _OrgElementId As System.Nullable(Of Int32)

    ''' <summary>
    ''' A nullable Int32 with IsForeignKey False and no FkTableName, so the attribute records no
    ''' link to another table for this id.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
        Get
            Return MyClass._OrgElementId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            MyClass._OrgElementId = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Leaves all eight fields at Nothing after MyBase.New runs AdEntity's parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Arguments are positional: id, name, address, created by and on, last modified by and on,
    ''' then org element id. Swapping two of the same type, such as createdby and lastmodifiedby
    ''' (both Int32?), still compiles. With no explicit MyBase.New, VB implicitly calls AdEntity's
    ''' parameterless constructor before these assignments.
    ''' </summary>
    Public Sub New(ByVal extcounterid As System.Nullable(Of Int32), ByVal extcountername As String, ByVal extcounteraddress As String, _
                        ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), _
                        ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32))

        ' Assigns the fields rather than the properties, so setters overridden in a derived class
        ' are not run during construction.
        MyClass._ExtCounterId = extcounterid
        MyClass._ExtCounterName = extcountername
        MyClass._ExtCounterAddress = extcounteraddress
        MyClass._CreatedBy = createdby
        MyClass._CreatedOn = createdon
        MyClass._LastModifiedBy = lastmodifiedby
        MyClass._LastModifiedOn = lastmodifiedon
        ' Every parameter is stored as given, so passing Nothing for the name or address produces
        ' an instance whose non-null columns are empty.
        MyClass._OrgElementId = orgelementid
    End Sub

End Class

End Namespace
