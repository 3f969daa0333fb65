' Holds one row of the p_ColType table as a plain data object. Nine private fields each sit behind
' an Overridable property that returns or replaces the field with no checks or conversion. Each
' property carries an AdDbColumnInfoAttribute that describes its column: database type, size,
' nullability, and key and identity flags. The class never reads these attributes itself. An
' object is either built empty and filled through the setters, or filled all at once through the
' nine-argument constructor, and instances share no state.
Imports System
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Imports Pelravia.Bank.AdDataAccessComponent
Imports Pelravia.Bank.AdDataAccessComponent.Attributes
Imports Pelravia.Bank.AdDataAccessComponent.LinqUtility


Namespace Model
''' <summary>
''' Creates Model Object for table p_ColType.
''' </summary>
Public Class p_ColType

#Region "Class Members Declarations"
    
    ''' <summary>
    ''' Stays Nothing until a setter or the full constructor assigns it. Its attribute marks the
    ''' column as an identity, auto-incrementing, read-only primary key, but the property still has
    ''' a public setter.
    ''' </summary>
    Private _ColTypeId As Nullable(Of Integer)
    
    ''' <summary>
    ''' The attribute gives varchar of size 10 and no nulls. The class does not check either rule,
    ''' so a longer string or Nothing is kept exactly as assigned.
    ''' </summary>
    Private _Code As String
    
    ''' <summary>
    ''' Follows the same pattern as Code, with a declared column size of 100 and no nulls allowed.
    ''' Neither rule is enforced here.
    ''' </summary>
    Private _Name As String
    
    ''' <summary>
    ''' The only string column whose attribute sets AllowDbNull True, so Nothing here matches the
    ''' column definition.
    ''' </summary>
    Private _Remarks As String
    
    ''' <summary>
    ''' Declared Nullable even though its attribute sets AllowDbNull False. A Nothing value is
    ''' therefore legal in the object but disagrees with the column rule.
    ''' </summary>
    Private _Status As Nullable(Of Integer)
    
    ''' <summary>
    ''' The four audit fields follow. Each is Nullable and its attribute allows nulls, so each stays
    ''' Nothing unless explicitly set.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    
    Private _CreatedOn As Nullable(Of DateTime)
    
    Private _LastModifiedBy As Nullable(Of Integer)
    
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Class Property Declarations"
    ''' <summary>
    ''' Every attribute in this class has ColumnOrdinal 0, so the ordinal cannot tell the columns
    ''' apart. Only ColumnName is unique per property.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ColTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
        IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ColTypeId() As Nullable(Of Integer)
        Get
            ' Copies the field into a local before returning it. Because Nullable(Of Integer) is a
            ' value type, the caller receives a copy and cannot change the field through it.
            Dim ColTypeId__ As Nullable(Of Integer) = _ColTypeId
            Return ColTypeId__
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores the value as given, including Nothing, with no range or key check.
            _ColTypeId = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Code() As String
        Get
            ' Returns the same string reference held in the field. Strings are immutable, so the
            ' caller cannot alter the stored text through it.
            Dim Code__ As String = _Code
            Return Code__
        End Get
        Set(ByVal value As String)
            ' No length check against the declared size of 10. For example, an 11-character code
            ' is held unchanged.
            _Code = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Dim Name__ As String = _Name
            Return Name__
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Dim Remarks__ As String = _Remarks
            Return Remarks__
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' This attribute's AllowDbNull False is the only mismatch between a column rule and a Nullable
    ''' property type in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            Dim Status__ As Nullable(Of Integer) = _Status
            Return Status__
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Accepts Nothing even though the column attribute forbids nulls.
            _Status = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Dim CreatedBy__ As Nullable(Of Integer) = _CreatedBy
            Return CreatedBy__
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' The only attribute with HasDefaultValue True, and its DefaultValue is 0. The property never
    ''' applies that default, so it still reads Nothing until set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Dim CreatedOn__ As Nullable(Of DateTime) = _CreatedOn
            Return CreatedOn__
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stored exactly as passed, with no conversion to or from the database's datetime
            ' precision.
            _CreatedOn = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Dim LastModifiedBy__ As Nullable(Of Integer) = _LastModifiedBy
            Return LastModifiedBy__
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike CreatedOn, this attribute declares no default value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Dim LastModifiedOn__ As Nullable(Of DateTime) = _LastModifiedOn
            Return LastModifiedOn__
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Nothing is a valid value here, matching AllowDbNull True on the column.
            _LastModifiedOn = value
        End Set
    End Property
#End Region

#Region "Class Constructor Declarations"
    ''' <summary>
    ''' Leaves every field at its default, so all nine properties read Nothing until assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    ''' <summary>
    ''' The parameters take the same names as the properties, differing only in case. Visual Basic
    ''' ignores case, so inside this body each parameter hides its property, which is why the body
    ''' assigns the underscore fields directly.
    ''' </summary>
    Public Sub New(ByVal coltypeid As Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        MyBase.New
        ' Fields are filled in declaration order, straight from the arguments and with no
        ' validation, so any Nothing argument leaves its field Nothing.
        _ColTypeId = coltypeid
        _Code = code
        _Name = name
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        ' No field is derived from another. For example, passing a CreatedOn value does not fill
        ' LastModifiedOn.
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

End Class
End Namespace
