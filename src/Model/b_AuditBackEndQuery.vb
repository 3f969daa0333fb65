' Defines an in-memory record for one audit entry: the table and key of an affected row, the field
' that changed, its previous value, an update flag, a host id and name, a user name and two
' timestamps. Each value sits in a private field exposed through an overridable property. Each
' property carries a column-metadata attribute giving the database type, size, nullability and key
' or identity role of the matching column. The class does no validation or database work itself;
' the attributes only describe the columns. Instances are filled either one property at a time
' after the empty constructor, or all at once through the eleven-argument constructor.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic

Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can intercept reads and writes. The full
''' constructor writes the backing fields directly, so it skips any such override.
''' </summary>
Public Class b_AuditBackEndQuery
    ''' <summary>
    ''' Nullable so an unsaved record can hold no id; it stays Nothing until a caller assigns one,
    ''' since nothing in this class fills it in.
    ''' </summary>
    Private _AuditBackEndQueryId As Nullable(Of Int32)

    ''' <summary>
    ''' Marks the column as an auto-increment identity and a read-only primary key, so the database
    ''' is described as supplying the number. The public setter is still open, and the class does
    ''' not check assigned values against the attribute.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="AuditBackEndQueryId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Int32), _
        CoreDbType:="int", _
        ProviderSpecificDataType:=GetType(SqlInt32), _
        IsAutoIncrement:=True, _
        AllowDbNull:=False, _
        IsIdentity:=True, _
        IsReadOnly:=True, _
        IsKey:=False, _
        IsPrimaryKey:=True, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255 _
     )> _
    Public Overridable Property AuditBackEndQueryId() As Nullable(Of Int32)
        Get
            Return _AuditBackEndQueryId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AuditBackEndQueryId = Value
        End Set
    End Property


    ''' <summary>
    ''' Held as a plain String. The attribute limits the column to 100 varchar characters and
    ''' rejects nulls, but neither rule is checked here, so an over-long or Nothing value passes
    ''' through unchanged.
    ''' </summary>
    Private _TableName As String

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.String, _
        ColumnDescription:="", _
        ColumnName:="TableName", _
        ColumnOrdinal:=0, _
        ColumnSize:=100, _
        DataTypeName:=Nothing, _
        DataType:=GetType(String), _
        CoreDbType:="varchar", _
        ProviderSpecificDataType:=GetType(SqlString), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255 _
     )> _
    Public Overridable Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal Value As String)
            ' Lowercase value is the same identifier as the setter's Value parameter, because
            ' Visual Basic names are case-insensitive.
            _TableName = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute declares a non-null 4-byte int column with precision 10, the digit count of
    ''' the largest Int32 (2147483647). The Nullable type still lets the property hold Nothing,
    ''' which that column would not accept.
    ''' </summary>
    Private _PrimaryKeyValue As Nullable(Of Int32)

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="PrimaryKeyValue", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Int32), _
        CoreDbType:="int", _
        ProviderSpecificDataType:=GetType(SqlInt32), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255 _
     )> _
    Public Overridable Property PrimaryKeyValue() As Nullable(Of Int32)
        Get
            Return _PrimaryKeyValue
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _PrimaryKeyValue = Value
        End Set
    End Property


    ''' <summary>
    ''' Same 100-character, non-null varchar description as TableName, and likewise unchecked by the
    ''' class.
    ''' </summary>
    Private _FieldChanged As String

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.String, _
        ColumnDescription:="", _
        ColumnName:="FieldChanged", _
        ColumnOrdinal:=0, _
        ColumnSize:=100, _
        DataTypeName:=Nothing, _
        DataType:=GetType(String), _
        CoreDbType:="varchar", _
        ProviderSpecificDataType:=GetType(SqlString), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255 _
     )> _
    Public Overridable Property FieldChanged() As String
        Get
            Return _FieldChanged
        End Get
        Set(ByVal Value As String)
            _FieldChanged = value
        End Set
    End Property


    ''' <summary>
    ''' OldValue is the only column in this class whose attribute allows database nulls, so Nothing
    ''' is a valid stored state here. It also has the widest text limit, 200 characters.
    ''' </summary>
    Private _OldValue As String

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.String, _
        ColumnDescription:="", _
        ColumnName:="OldValue", _
        ColumnOrdinal:=0, _
        ColumnSize:=200, _
        DataTypeName:=Nothing, _
        DataType:=GetType(String), _
        CoreDbType:="varchar", _
        ProviderSpecificDataType:=GetType(SqlString), _
        IsAutoIncrement:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255 _
     )> _
    Public Overridable Property OldValue() As String
        Get
            Return _OldValue
        End Get
        Set(ByVal Value As String)
            _OldValue = value
        End Set
    End Property


    ''' <summary>
    ''' Has three states in memory: True, False, or Nothing when unset. The bit column it describes
    ''' is non-null, so only the first two match a value that column can hold.
    ''' </summary>
    Private _IsUpdated As Nullable(Of Boolean)

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Boolean, _
        ColumnDescription:="", _
        ColumnName:="IsUpdated", _
        ColumnOrdinal:=0, _
        ColumnSize:=1, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Boolean), _
        CoreDbType:="bit", _
        ProviderSpecificDataType:=GetType(SqlBoolean), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255 _
     )> _
    Public Overridable Property IsUpdated() As Nullable(Of Boolean)
        Get
            Return _IsUpdated
        End Get
        Set(ByVal Value As Nullable(Of Boolean))
            _IsUpdated = Value
        End Set
    End Property


    ''' <summary>
    ''' Described the same way as PrimaryKeyValue: a non-null int with precision 10, while the
    ''' property itself may still be Nothing.
    ''' </summary>
    Private _HostId As Nullable(Of Int32)

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="HostId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Int32), _
        CoreDbType:="int", _
        ProviderSpecificDataType:=GetType(SqlInt32), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255 _
     )> _
    Public Overridable Property HostId() As Nullable(Of Int32)
        Get
            Return _HostId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _HostId = Value
        End Set
    End Property


    Private _HostName As String

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.String, _
        ColumnDescription:="", _
        ColumnName:="HostName", _
        ColumnOrdinal:=0, _
        ColumnSize:=100, _
        DataTypeName:=Nothing, _
        DataType:=GetType(String), _
        CoreDbType:="varchar", _
        ProviderSpecificDataType:=GetType(SqlString), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255 _
     )> _
    Public Overridable Property HostName() As String
        Get
            Return _HostName
        End Get
        Set(ByVal Value As String)
            _HostName = value
        End Set
    End Property


    ''' <summary>
    ''' Field and property keep the all-capitals name, matching the SYSTEMUSER column named in the
    ''' attribute. The column is a 100-character, non-null varchar.
    ''' </summary>
    Private _SYSTEMUSER As String

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.String, _
        ColumnDescription:="", _
        ColumnName:="SYSTEMUSER", _
        ColumnOrdinal:=0, _
        ColumnSize:=100, _
        DataTypeName:=Nothing, _
        DataType:=GetType(String), _
        CoreDbType:="varchar", _
        ProviderSpecificDataType:=GetType(SqlString), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255 _
     )> _
    Public Overridable Property SYSTEMUSER() As String
        Get
            Return _SYSTEMUSER
        End Get
        Set(ByVal Value As String)
            _SYSTEMUSER = value
        End Set
    End Property


    ''' <summary>
    ''' Both date columns are described as SQL Server datetime with precision 23 and scale 3, which
    ''' is the 23-character text form with three fractional-second digits. A .NET DateTime carries
    ''' finer ticks than that type keeps, so stored values can come back rounded.
    ''' </summary>
    Private _WorkingDate As Nullable(Of System.DateTime)

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="WorkingDate", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        DataTypeName:=Nothing, _
        DataType:=GetType(System.DateTime), _
        CoreDbType:="datetime", _
        ProviderSpecificDataType:=GetType(SqlDateTime), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3 _
     )> _
    Public Overridable Property WorkingDate() As Nullable(Of System.DateTime)
        Get
            Return _WorkingDate
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _WorkingDate = Value
        End Set
    End Property


    ''' <summary>
    ''' Set independently of WorkingDate; nothing in the class relates the two values or fills
    ''' either one automatically.
    ''' </summary>
    Private _SystemDate As Nullable(Of System.DateTime)

    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="SystemDate", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        DataTypeName:=Nothing, _
        DataType:=GetType(System.DateTime), _
        CoreDbType:="datetime", _
        ProviderSpecificDataType:=GetType(SqlDateTime), _
        IsAutoIncrement:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsReadOnly:=False, _
        IsKey:=False, _
        IsPrimaryKey:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        IsUnique:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3 _
     )> _
    Public Overridable Property SystemDate() As Nullable(Of System.DateTime)
        Get
            Return _SystemDate
        End Get
        Set(ByVal Value As Nullable(Of System.DateTime))
            _SystemDate = Value
        End Set
    End Property


    ''' <summary>
    ''' Leaves every Nullable field without a value and every String as Nothing, so callers must set
    ''' properties afterwards. Until then, each column the attributes mark non-null is empty in the
    ''' record.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parameter names differ from the property names only by case, and Visual Basic ignores case,
    ''' so inside this constructor each name refers to the parameter, not the property. That is why
    ''' the assignments target the underscore fields through Me.
    ''' </summary>
    Public Sub New( _
        ByVal auditbackendqueryid As Nullable(Of Int32), _
        ByVal tablename As String, _
        ByVal primarykeyvalue As Nullable(Of Int32), _
        ByVal fieldchanged As String, _
        ByVal oldvalue As String, _
        ByVal isupdated As Nullable(Of Boolean), _
        ByVal hostid As Nullable(Of Int32), _
        ByVal hostname As String, _
        ByVal systemuser As String, _
        ByVal workingdate As Nullable(Of System.DateTime), _
        ByVal systemdate As Nullable(Of System.DateTime) _
    )

        ' Arguments are stored exactly as given, with no check against the column attributes.
        ' Passing Nothing for a non-null column yields a record that holds Nothing there.
        Me._AuditBackEndQueryId = auditbackendqueryid
        Me._TableName = tablename
        Me._PrimaryKeyValue = primarykeyvalue
        Me._FieldChanged = fieldchanged
        Me._OldValue = oldvalue
        Me._IsUpdated = isupdated
        Me._HostId = hostid
        Me._HostName = hostname
        Me._SYSTEMUSER = systemuser
        Me._WorkingDate = workingdate
        Me._SystemDate = systemdate

    End Sub
End Class
End Namespace
