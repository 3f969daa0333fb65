' Holds one transfer-type record as a plain data object with nine fields, each exposed through an
' Overridable property whose getter and setter read and write its backing field with no validation
' or conversion. Each property carries an AdDbColumnInfo attribute that records the column name,
' database type, size, nullability and key flags, so code that reads those attributes can map the
' object to and from a table row. Values arrive either through the parameterless constructor
' followed by property sets, or through the full constructor in one step. No instance shares state
' with another, and no call order is required.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes

#Region "h_TransferType"
Namespace Model

Public Class h_TransferType


#Region "Constructors"
    
    ''' <summary>
    ''' Leaves every field at its default: the nullable integer and date fields have no value, and
    ''' the three strings are Nothing.
    ''' </summary>
    Sub New()
        ' The class declares no Inherits, so this runs the Object constructor.
        MyBase.New()
    
    
    End Sub

    ''' <summary>
    ''' Takes one argument per field, in the same order the fields are declared, and stores each as
    ''' given with no checks; Nothing is accepted for every argument, including those whose
    ''' attributes declare AllowDbNull False.
    ''' </summary>
    Sub New(
            ByVal transfertypeid As System.Nullable(Of Integer),
            ByVal type As System.Nullable(Of Integer),
            ByVal code As String,
            ByVal shortname As String,
            ByVal name As String,
            ByVal createdby As System.Nullable(Of Integer),
            ByVal createdon As System.Nullable(Of DateTime),
            ByVal lastmodifiedby As System.Nullable(Of Integer),
            ByVal lastmodifiedon As System.Nullable(Of DateTime)
        )
        MyBase.New()
        ' Assigns the backing fields directly rather than through the properties, so a subclass
        ' that overrides a setter does not see these initial values pass through its override.
        _TransferTypeId = transfertypeid
        _Type = type
        _Code = code
        _ShortName = shortname
        _Name = name
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    
#End Region
       
#Region "Members"
    ''' <summary>
    ''' The attribute marks this column as primary key, identity, auto-increment and read-only, yet
    ''' the property keeps a public setter; the read-only flag only constrains code that reads the
    ''' attribute and honours it.
    ''' </summary>
    Private _TransferTypeId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=DbType.Int32, DataType:=GetType(Integer), ColumnDescription:="",
     ColumnName:="TransferTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,
     IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing,
     IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),
     CoreDbType:="int")> _
        Public Overridable Property TransferTypeId() As System.Nullable(Of Integer)
        Get
            ' Returns the stored Nullable as is; callers should test HasValue before reading
            ' Value, because an object built with the parameterless constructor has none here.
            Return _TransferTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _TransferTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared AllowDbNull False, but the Nullable type still lets the object hold no value;
    ''' nothing in this class stops it from staying unset.
    ''' </summary>
    Private _Type As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=DbType.Int32, DataType:=GetType(Integer), ColumnDescription:="",
     ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),
     CoreDbType:="int")> _
        Public Overridable Property Type() As System.Nullable(Of Integer)
        Get
            Return _Type
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Type = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute gives a varchar size of 20, and the setter neither trims nor checks length, so
    ''' a 25-character string is kept whole in the object.
    ''' </summary>
    Private _Code As String
    <AdDbColumnInfo(DbType:=DbType.String, DataType:=GetType(String), ColumnDescription:="",
     ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False,
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString),
     CoreDbType:="varchar")> _
        Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property

    ''' <summary>
    ''' The only string column declared AllowDbNull True; its attribute gives a size of 50.
    ''' </summary>
    Private _ShortName As String
    <AdDbColumnInfo(DbType:=DbType.String, DataType:=GetType(String), ColumnDescription:="",
     ColumnName:="ShortName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False,
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString),
     CoreDbType:="varchar")> _
        Public Overridable Property ShortName() As String
        Get
            Return _ShortName
        End Get
        Set(ByVal value As String)
            _ShortName = value
        End Set
    End Property

    ''' <summary>
    ''' Declared varchar of size 100 and not nullable; as with Code, the setter enforces neither
    ''' rule.
    ''' </summary>
    Private _Name As String
    <AdDbColumnInfo(DbType:=DbType.String, DataType:=GetType(String), ColumnDescription:="",
     ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False,
     IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString),
     CoreDbType:="varchar")> _
        Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable int column, stored as a Nullable Integer that has no value when the column is
    ''' null.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=DbType.Int32, DataType:=GetType(Integer), ColumnDescription:="",
     ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),
     CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The only column here declared HasDefaultValue True with DefaultValue 0; the property itself
    ''' never applies that default, so a new object has no value here until one is set.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, DataType:=GetType(DateTime), ColumnDescription:="",
     ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),
     CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Together with LastModifiedOn, this forms a pair of nullable audit columns; nothing in this
    ''' class updates them when other properties change.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=DbType.Int32, DataType:=GetType(Integer), ColumnDescription:="",
     ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),
     CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Declared with the same datetime metadata as CreatedOn, except that it declares no default
    ''' value.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, DataType:=GetType(DateTime), ColumnDescription:="",
     ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,
     IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False,
     FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),
     CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    
#End Region 'Members
    
End Class 'h_TransferType
End Namespace
#End Region
