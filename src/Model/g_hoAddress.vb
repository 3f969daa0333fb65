' Holds one address row as a plain in-memory object with seventeen fields, each exposed through an
' Overridable property whose AdDbColumnInfoAttribute records the matching column's name, database
' type, size, nullability and key or foreign-key flags. Values arrive in one of two ways: through
' the full constructor, which copies every argument into its backing field, or through the
' property setters after the empty constructor. Getters return the field unchanged. The class does
' no validation, length checks or database access, so limits such as the 100-character address
' lines exist only as attribute metadata.
Imports System
Imports AdDataAccessComponent


Namespace Model
#Region "g_hoAddress Class"
''' <summary>
''' Its only state is the seventeen private backing fields, with no shared members, events or change
''' tracking, so setting a property has no effect beyond its own field.
''' </summary>
Public Class g_hoAddress
#Region "Constructors "
''' <summary>
''' Leaves every field at its default: Nothing for the strings and an empty Nullable for the ids and
''' dates, so AddressId.HasValue is False until something assigns it.
''' </summary>
Public Sub New()

End Sub

''' <summary>
''' Arguments are positional, and ten String parameters run back to back from addressline1 to
''' mobile. Swapping two of them, say email and telephone1, still compiles and silently stores each
''' value in the other column. Nothing is checked or trimmed, and Nothing or empty Nullable values
''' are kept as given.
''' </summary>
Public Sub New(addressid As Nullable(Of Integer), addressline1 As String, addressline2 As String, addressline3 As String, addressline4 As String, pincode As String, _
  country As String, email As String, telephone1 As String, telephone2 As String, mobile As String, createdby As Nullable(Of Integer), _
  createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime), cityid As Nullable(Of Integer), _
  stateid As Nullable(Of Integer))
    ' Writing the fields directly bypasses the Overridable setters, so a derived class that
    ' overrides a setter does not see constructor values pass through it.
    _AddressId = addressid
    _AddressLine1 = addressline1
    _AddressLine2 = addressline2
    _AddressLine3 = addressline3
    _AddressLine4 = addressline4
    _PinCode = pincode
    _Country = country
    _Email = email
    _Telephone1 = telephone1
    _Telephone2 = telephone2
    _Mobile = mobile
    ' The audit values are stored as passed, and the class never fills CreatedOn or LastModifiedOn
    ' itself, so a caller must supply them here or through the properties.
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
    ' Cityid and stateid are stored independently, and nothing here checks that the city belongs
    ' to the state.
    _Cityid = cityid
    _stateid = stateid

End Sub
#End Region

#Region "Properties "

''' <summary>
''' Nullable even though the column is marked AllowDbNull False, so an object not yet saved can
''' carry no key at all.
''' </summary>
Private _AddressId As Nullable(Of Integer)
''' <summary>
''' Marks the primary key as an identity, auto-increment, read-only int column. Those flags live
''' only in the attribute, since the property below still has a public setter that accepts any
''' value. ColumnSize 4 and NumericPrecision 10 are the byte width and maximum digit count of an
''' int.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
CoreDbType:="int")> _
Public Overridable Property AddressId() As Nullable(Of Integer)
    Get
        ' Nullable(Of Integer) is a structure, so the caller receives its own copy, and altering
        ' the returned value never touches the field.
        Dim _Temp As Nullable(Of Integer) = _AddressId
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of Integer))
        ' Any Integer or an empty Nullable is accepted, with no range check and no guard against
        ' changing the key later.
        _AddressId = value
    End Set
End Property

Private _AddressLine1 As String
''' <summary>
''' ColumnSize 100 is the column's length limit, but the setter does not enforce it, so a longer
''' string is stored here as-is. The same holds for AddressLine2 to AddressLine4, Country and Email.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="AddressLine1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property AddressLine1() As String
    Get
        ' Strings are immutable, so handing out the stored reference cannot let a caller change
        ' the field.
        Dim _Temp As String = _AddressLine1
        Return _Temp
    End Get
    Set(ByVal value As String)
        ' Nothing and the empty string are both accepted and stay distinct here, and AllowDbNull
        ' True says the column itself also permits NULL.
        _AddressLine1 = value
    End Set
End Property

Private _AddressLine2 As String
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="AddressLine2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property AddressLine2() As String
    Get
        Dim _Temp As String = _AddressLine2
        Return _Temp
    End Get
    Set(ByVal value As String)
        _AddressLine2 = value
    End Set
End Property

Private _AddressLine3 As String
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="AddressLine3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property AddressLine3() As String
    Get
        Dim _Temp As String = _AddressLine3
        Return _Temp
    End Get
    Set(ByVal value As String)
        _AddressLine3 = value
    End Set
End Property

Private _AddressLine4 As String
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="AddressLine4", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property AddressLine4() As String
    Get
        Dim _Temp As String = _AddressLine4
        Return _Temp
    End Get
    Set(ByVal value As String)
        _AddressLine4 = value
    End Set
End Property

Private _PinCode As String
''' <summary>
''' Unlike the other text columns, PinCode is typed char rather than varchar: a fixed-length type of
''' 25 characters. A shorter code stored in SQL Server comes back padded with trailing spaces and
''' may not compare equal to the string that was set.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="PinCode", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="char")> _
Public Overridable Property PinCode() As String
    Get
        Dim _Temp As String = _PinCode
        Return _Temp
    End Get
    Set(ByVal value As String)
        ' No format or length check is made, so letters, spaces and values over 25 characters are
        ' all stored.
        _PinCode = value
    End Set
End Property

Private _Country As String
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Country", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property Country() As String
    Get
        Dim _Temp As String = _Country
        Return _Temp
    End Get
    Set(ByVal value As String)
        _Country = value
    End Set
End Property

Private _Email As String
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Email", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property Email() As String
    Get
        Dim _Temp As String = _Email
        Return _Temp
    End Get
    Set(ByVal value As String)
        _Email = value
    End Set
End Property

Private _Telephone1 As String
''' <summary>
''' Telephone1 and Telephone2 share a 75-character varchar limit while Mobile below allows only 20,
''' so a number that fits one field may not fit the other.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Telephone1", ColumnOrdinal:=0, ColumnSize:=75, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property Telephone1() As String
    Get
        Dim _Temp As String = _Telephone1
        Return _Temp
    End Get
    Set(ByVal value As String)
        _Telephone1 = value
    End Set
End Property

Private _Telephone2 As String
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Telephone2", ColumnOrdinal:=0, ColumnSize:=75, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property Telephone2() As String
    Get
        Dim _Temp As String = _Telephone2
        Return _Temp
    End Get
    Set(ByVal value As String)
        _Telephone2 = value
    End Set
End Property

Private _Mobile As String
''' <summary>
''' As elsewhere, the setter neither truncates nor rejects input longer than the 20 characters
''' recorded in ColumnSize.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Mobile", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
CoreDbType:="varchar")> _
Public Overridable Property Mobile() As String
    Get
        Dim _Temp As String = _Mobile
        Return _Temp
    End Get
    Set(ByVal value As String)
        _Mobile = value
    End Set
End Property

Private _CreatedBy As Nullable(Of Integer)
''' <summary>
''' CreatedBy and LastModifiedBy are plain nullable ints with IsForeignKey False, so this metadata
''' ties them to no other table.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Nullable(Of Integer)
    Get
        Dim _Temp As Nullable(Of Integer) = _CreatedBy
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _CreatedBy = value
    End Set
End Property

Private _CreatedOn As Nullable(Of DateTime)
''' <summary>
''' For datetime, ColumnSize 8 is the storage width in bytes, and precision 23 with scale 3 describe
''' its text form down to milliseconds. SQL Server datetime rounds fractional seconds to steps of
''' .000, .003 or .007, so a value read back may differ slightly from the one set.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
    Get
        Dim _Temp As Nullable(Of DateTime) = _CreatedOn
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of DateTime))
        _CreatedOn = value
    End Set
End Property

Private _LastModifiedBy As Nullable(Of Integer)
''' <summary>
''' Same shape as CreatedBy, and whether it changes on each edit depends entirely on the code that
''' sets it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
    Get
        Dim _Temp As Nullable(Of Integer) = _LastModifiedBy
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _LastModifiedBy = value
    End Set
End Property

Private _LastModifiedOn As Nullable(Of DateTime)
''' <summary>
''' Holds whatever DateTime is assigned, including its Kind, with no conversion to local or UTC time
''' here.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
    Get
        Dim _Temp As Nullable(Of DateTime) = _LastModifiedOn
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of DateTime))
        _LastModifiedOn = value
    End Set
End Property

Private _Cityid As Nullable(Of Integer)
''' <summary>
''' Declared as a foreign key to CityId in g_City. ColumnName is a literal string, so renaming the
''' property leaves the column it describes unchanged.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Cityid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=True, FkColumnName:="CityId", FkTableName:="g_City", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
CoreDbType:="int")> _
Public Overridable Property Cityid() As Nullable(Of Integer)
    Get
        Dim _Temp As Nullable(Of Integer) = _Cityid
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _Cityid = value
    End Set
End Property

Private _stateid As Nullable(Of Integer)
''' <summary>
''' Declared as a foreign key to StateId in g_State, though the property and its column are spelled
''' in lower case. An empty Nullable means no state is linked, which AllowDbNull True permits.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="stateid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
IsForeignKey:=True, FkColumnName:="StateId", FkTableName:="g_State", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
CoreDbType:="int")> _
Public Overridable Property stateid() As Nullable(Of Integer)
    Get
        ' Callers should check HasValue before reading Value, which throws
        ' InvalidOperationException when the Nullable is empty.
        Dim _Temp As Nullable(Of Integer) = _stateid
        Return _Temp
    End Get
    Set(ByVal value As Nullable(Of Integer))
        ' Accepts any id, including one absent from g_State, because the foreign-key flag only
        ' describes the column and is not checked here.
        _stateid = value
    End Set
End Property

#End Region

End Class
#End Region

End Namespace
