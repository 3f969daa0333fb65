' Holds one schedule record as a plain data object. Each column value sits in a private nullable
' field behind an overridable property, and each property carries an attribute declaring the
' matching database column's name, type, size, nullability and key flags. Values enter either
' through the ten-argument constructor, which copies each argument straight into its field, or
' through the parameterless constructor followed by property setters. No validation, trimming or
' conversion happens anywhere, so the limits declared in the attributes are not enforced by this
' class itself.
Imports System
Imports System.Data
Namespace Model
Public Class p_Schedule


#Region "Constructors"

    ''' <summary>
    ''' Leaves every field unset: the nullable integers and dates have HasValue False and the
    ''' strings are Nothing until a setter or the other constructor assigns them.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional, and several share a type (five Nullable Int32 and three String),
    ''' so swapping seqno and status, for example, still compiles and silently stores each in the
    ''' wrong field.
    ''' </summary>
    Sub New(ByVal scheduleid As Nullable(Of Int32), ByVal code As [String], ByVal name As [String], ByVal seqno As Nullable(Of Int32), ByVal remarks As [String], ByVal status As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
        ' Assigns the fields directly rather than through the properties, so an override of a
        ' property setter in a derived class is not run here.
        _ScheduleId = scheduleid
        _Code = code
        _Name = name
        _SeqNo = seqno
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Nullable, so the key can be absent (HasValue False) on an instance that has never been given
    ''' one.
    ''' </summary>
    Private _ScheduleId As Nullable(Of Int32)

    ''' <summary>
    ''' The attribute flags this column as primary key, identity, auto-increment and read-only, but
    ''' the property below still has a public setter; nothing in this class consults those flags.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="ScheduleId", ColumnDescription:="", ColumnSize:=4, CoreDbType:="int", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=False, IsReadOnly:=True, DataTypeName:=Nothing, IsAutoIncrement:=True, IsKey:=False, IsPrimaryKey:=True, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsIdentity:=True)>
    Public Overridable Property ScheduleId() As Nullable(Of Int32)
        Get
            Return _ScheduleId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _ScheduleId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as varchar of size 10 and not nullable in its attribute, yet the field accepts
    ''' Nothing and strings of any length.
    ''' </summary>
    Private _Code As [String]

    ''' <summary>
    ''' A 12-character code assigned here is kept in full; the setter does no truncation or length
    ''' check against the declared size of 10.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="Code", ColumnDescription:="", ColumnSize:=10, CoreDbType:="varchar", DbType:=DbType.String, NumericPrecision:=255, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=False, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType([String]), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), IsIdentity:=False)>
    Public Overridable Property Code() As [String]
        Get
            Return _Code
        End Get
        Set(ByVal value As [String])
            _Code = value
        End Set
    End Property

    Private _Name As [String]

    ''' <summary>
    ''' Declared size is 100 with AllowDbNull False; as with Code, the setter stores whatever string
    ''' it receives, including Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="Name", ColumnDescription:="", ColumnSize:=100, CoreDbType:="varchar", DbType:=DbType.String, NumericPrecision:=255, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=False, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType([String]), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), IsIdentity:=False)>
    Public Overridable Property Name() As [String]
        Get
            Return _Name
        End Get
        Set(ByVal value As [String])
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' The column is declared not nullable while the field is Nullable(Of Int32), so an instance
    ''' can hold no value for a column that requires one.
    ''' </summary>
    Private _SeqNo As Nullable(Of Int32)

    <AdDbColumnInfoAttribute(ColumnName:="SeqNo", ColumnDescription:="", ColumnSize:=4, CoreDbType:="int", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=False, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsIdentity:=False)>
    Public Overridable Property SeqNo() As Nullable(Of Int32)
        Get
            Return _SeqNo
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _SeqNo = value
        End Set
    End Property

    Private _Remarks As [String]

    ''' <summary>
    ''' Remarks is the only string column whose attribute sets AllowDbNull True; its declared size
    ''' is 255.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="Remarks", ColumnDescription:="", ColumnSize:=255, CoreDbType:="varchar", DbType:=DbType.String, NumericPrecision:=255, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=True, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType([String]), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), IsIdentity:=False)>
    Public Overridable Property Remarks() As [String]
        Get
            Return _Remarks
        End Get
        Set(ByVal value As [String])
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a non-nullable int column; the field stores any Int32 or no value, since no
    ''' range or code check is applied.
    ''' </summary>
    Private _Status As Nullable(Of Int32)

    <AdDbColumnInfoAttribute(ColumnName:="Status", ColumnDescription:="", ColumnSize:=4, CoreDbType:="int", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=False, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsIdentity:=False)>
    Public Overridable Property Status() As Nullable(Of Int32)
        Get
            Return _Status
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, LastModifiedBy and the two date columns are the only other columns declared
    ''' nullable, so leaving them unset agrees with their attributes.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)

    <AdDbColumnInfoAttribute(ColumnName:="CreatedBy", ColumnDescription:="", ColumnSize:=4, CoreDbType:="int", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=True, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsIdentity:=False)>
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' CreatedOn is the only column whose attribute sets HasDefaultValue True, with DefaultValue
    ''' given as 0; the property itself supplies no default and returns no value until something
    ''' assigns one. Precision 23 and scale 3 are the figures for the datetime type, whose time part
    ''' carries three fractional-second digits.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="CreatedOn", ColumnDescription:="", ColumnSize:=8, CoreDbType:="datetime", DbType:=DbType.DateTime, NumericPrecision:=23, NumericScale:=3, ColumnOrdinal:=0, AllowDbNull:=True, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(DateTime), HasDefaultValue:=True, DefaultValue:=0, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), IsIdentity:=False)>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Nullable(Of Int32)

    ''' <summary>
    ''' Same shape as CreatedBy: an int column that allows nulls, with no default declared.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="LastModifiedBy", ColumnDescription:="", ColumnSize:=4, CoreDbType:="int", DbType:=DbType.Int32, NumericPrecision:=10, NumericScale:=255, ColumnOrdinal:=0, AllowDbNull:=True, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(Integer), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsIdentity:=False)>
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Same shape as CreatedOn except that HasDefaultValue is False here, so the attribute declares
    ''' no default for this column.
    ''' </summary>
    <AdDbColumnInfoAttribute(ColumnName:="LastModifiedOn", ColumnDescription:="", ColumnSize:=8, CoreDbType:="datetime", DbType:=DbType.DateTime, NumericPrecision:=23, NumericScale:=3, ColumnOrdinal:=0, AllowDbNull:=True, IsReadOnly:=False, DataTypeName:=Nothing, IsAutoIncrement:=False, IsKey:=False, IsPrimaryKey:=False, IsUnique:=False, IsForeignKey:=False, DataType:=GetType(DateTime), HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), IsIdentity:=False)>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
#End Region

End Class
End Namespace
