' Holds one record's values for the b_TempletReportRows table. It keeps ten private fields, nine
' Nullable and one String, each exposed through an Overridable property whose getter and setter
' read and write the field directly, with no checks or conversion. Each property carries an
' AdDbColumnInfo attribute declaring the column's name, database type, size, key flags and
' nullability, so the schema description sits beside each value. An instance is filled either all
' at once through the ten-argument constructor, or field by field through the setters after the
' parameterless constructor. No member depends on another member or on call order.
Imports Microsoft.VisualBasic
Imports System
Namespace Model

'''<summary>
''' This object represents the properties and methods of a b_TempletReportRows.
'''</summary>
Public Class b_TempletReportRows
    ''' <summary>
    ''' These fields start as Nothing until a constructor or setter assigns them, so HasValue tells
    ''' an unset key apart from a key of zero.
    ''' </summary>
    Private _TempletReportRowId As System.Nullable(Of Integer)
    Private _TempletReportId As System.Nullable(Of Integer)
    Private _ParentTempletReportRowId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Unlike the other fields this one is a String, so it starts as Nothing and does not use the
    ''' Nullable wrapper.
    ''' </summary>
    Private _GroupTitle As string
    Private _IsGroup As System.Nullable(Of Boolean)
    Private _PrintOrder As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves every field as Nothing, for callers that assign values through the properties one at
    ''' a time.
    ''' </summary>
    Public Sub New() 
        
    End Sub

    ''' <summary>
    ''' Copies the ten arguments straight into the fields, in the order the fields are declared,
    ''' with no validation. Passing Nothing leaves that field unset: for example, New(Nothing, 5,
    ''' ...) gives a row whose TempletReportRowId.HasValue is False and whose TempletReportId is 5.
    ''' </summary>
    Public Sub New ( _
        ByVal templetreportrowid As System.Nullable(Of Integer), _
        ByVal templetreportid As System.Nullable(Of Integer), _
        ByVal parenttempletreportrowid As System.Nullable(Of Integer), _
        ByVal grouptitle As string, _
        ByVal isgroup As System.Nullable(Of Boolean), _
        ByVal printorder As System.Nullable(Of Integer), _
        ByVal createdby As System.Nullable(Of Integer), _
        ByVal createdon As System.Nullable(Of DateTime), _
        ByVal lastmodifiedby As System.Nullable(Of Integer), _
        ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _TempletReportRowId = templetreportrowid
        _TempletReportId = templetreportid
        _ParentTempletReportRowId = parenttempletreportrowid
        _GroupTitle = grouptitle
        _IsGroup = isgroup
        _PrintOrder = printorder
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        ' This is the last assignment, and the constructor does nothing after copying, so the
        ' instance holds exactly the arguments given.
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The attribute declares this column as identity, auto-increment, primary key and read-only,
    ''' yet the setter below still writes whatever value it is given.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="",  _
    ColumnName:="TempletReportRowId",  _
    ColumnOrdinal:=0,  _
    ColumnSize:=4,  _
    IsUnique:=false,  _
    IsKey:=false,  _
    AllowDbNull:=false,  _
    IsIdentity:=true,  _
    IsAutoIncrement:=true,  _
    DataType:=GetType(Integer),  _
    IsPrimaryKey:=true,  _
    HasDefaultValue:=false, _
    IsReadOnly:=true, _
    IsForeignKey:=false, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property TempletReportRowId() As System.Nullable(Of Integer)
        Get
            Return _TempletReportRowId
        End Get
        Set
            _TempletReportRowId = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the only property whose attribute declares a foreign key; it names TempletReportId
    ''' in b_TempletReport as the referenced column.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="",  _
    ColumnName:="TempletReportId",  _
    ColumnOrdinal:=0,  _
    ColumnSize:=4,  _
    IsUnique:=false,  _
    IsKey:=false,  _
    AllowDbNull:=false,  _
    IsIdentity:=false,  _
    IsAutoIncrement:=false,  _
    DataType:=GetType(Integer),  _
    IsPrimaryKey:=false,  _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=True, _
    FkColumnName:="TempletReportId", _
    FkTableName:="b_TempletReport", _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property TempletReportId() As System.Nullable(Of Integer)
        Get
            Return _TempletReportId
        End Get
        Set
            _TempletReportId = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute declares IsForeignKey false and names no referenced table, unlike
    ''' TempletReportId. It also declares that the column disallows nulls, yet the field can still
    ''' hold Nothing.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="",  _
    ColumnName:="ParentTempletReportRowId",  _
    ColumnOrdinal:=0,  _
    ColumnSize:=4,  _
    IsUnique:=false,  _
    IsKey:=false,  _
    AllowDbNull:=false,  _
    IsIdentity:=false,  _
    IsAutoIncrement:=false,  _
    DataType:=GetType(Integer),  _
    IsPrimaryKey:=false,  _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property ParentTempletReportRowId() As System.Nullable(Of Integer)
        Get
            Return _ParentTempletReportRowId
        End Get
        Set
            _ParentTempletReportRowId = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute declares a varchar of size 400 that disallows nulls. The setter neither trims
    ''' nor measures the string, so length and null rules are not enforced in this class.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="GroupTitle", _
    ColumnOrdinal:=0, _
    ColumnSize:=400, _
    IsUnique:=false, _
    IsKey:=false, _
    AllowDbNull:=false, _
    IsIdentity:=false, _
    IsAutoIncrement:=false, _
    DataType:=GetType(string), _
    IsPrimaryKey:=false, _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    CoreDbType:="varchar" _
    )> _
    Public Overridable Property GroupTitle() As String
        Get
            Return _GroupTitle
        End Get
        Set
            _GroupTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' A Nullable Boolean has three states: True, False, or Nothing when never set. The attribute
    ''' nonetheless declares the bit column as non-nullable.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Boolean, _
    ColumnDescription:="",  _
    ColumnName:="IsGroup",  _
    ColumnOrdinal:=0,  _
    ColumnSize:=1,  _
    IsUnique:=false,  _
    IsKey:=false,  _
    AllowDbNull:=false,  _
    IsIdentity:=false,  _
    IsAutoIncrement:=false,  _
    DataType:=GetType(Boolean),  _
    IsPrimaryKey:=false,  _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
    CoreDbType:="bit" _
    )> _
    Public Overridable Property IsGroup() As System.Nullable(Of Boolean)
        Get
            Return _IsGroup
        End Get
        Set
            _IsGroup = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as given, with no range or uniqueness check, so duplicate or negative
    ''' orders pass through unchanged.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="",  _
    ColumnName:="PrintOrder",  _
    ColumnOrdinal:=0,  _
    ColumnSize:=4,  _
    IsUnique:=false,  _
    IsKey:=false,  _
    AllowDbNull:=false,  _
    IsIdentity:=false,  _
    IsAutoIncrement:=false,  _
    DataType:=GetType(Integer),  _
    IsPrimaryKey:=false,  _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property PrintOrder() As System.Nullable(Of Integer)
        Get
            Return _PrintOrder
        End Get
        Set
            _PrintOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' The four audit columns, CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn, are the
    ''' only ones whose attributes declare AllowDbNull true. For these fields, holding Nothing
    ''' agrees with the declared schema.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="CreatedBy", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=false, _
    IsKey:=false, _
    AllowDbNull:=true, _
    IsIdentity:=false, _
    IsAutoIncrement:=false, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=false, _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute declares precision 23 and scale 3 for a datetime column. The getter returns
    ''' the stored DateTime unchanged, and no rounding happens here.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", _
    ColumnName:="CreatedOn", _
    ColumnOrdinal:=0, _
    ColumnSize:=8, _
    IsUnique:=false, _
    IsKey:=false, _
    AllowDbNull:=true, _
    IsIdentity:=false, _
    IsAutoIncrement:=false, _
    DataType:=GetType(datetime), _
    IsPrimaryKey:=false, _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime" _
    )> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' This value is set independently of LastModifiedOn, and nothing here keeps the two in step,
    ''' so updating one leaves the other as it was.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="LastModifiedBy", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=false, _
    IsKey:=false, _
    AllowDbNull:=true, _
    IsIdentity:=false, _
    IsAutoIncrement:=false, _
    DataType:=GetType(Integer), _
    IsPrimaryKey:=false, _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every property in this class, this one is Overridable, so a derived class can add
    ''' checks or side effects that the base setter lacks.
    ''' </summary>
    <AdDbColumnInfo( _
    DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", _
    ColumnName:="LastModifiedOn", _
    ColumnOrdinal:=0, _
    ColumnSize:=8, _
    IsUnique:=false, _
    IsKey:=false, _
    AllowDbNull:=true, _
    IsIdentity:=false, _
    IsAutoIncrement:=false, _
    DataType:=GetType(datetime), _
    IsPrimaryKey:=false, _
    HasDefaultValue:=false, _
    IsReadOnly:=false, _
    IsForeignKey:=false, _
    NumericPrecision:=23, _
    NumericScale:=3, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime" _
    )> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set
            _LastModifiedOn = Value
        End Set
    End Property

End Class

End Namespace
