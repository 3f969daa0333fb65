' Holds one appraisal record as ten nullable fields, each exposed through an Overridable property
' whose AdDbColumnInfo attribute records the matching database column's name, type, size,
' nullability and key or identity flags. The attributes are metadata only: every getter returns
' its field unchanged and every setter stores its value with no check against the declared sizes
' or null rules. Because all fields are Nullable or String, a freshly built object can represent a
' record whose values are not yet known.
Namespace Model
Public Class p_Appraisal
    ''' <summary>
    ''' Backing fields use Integer? and DateTime? so that an unset value is Nothing rather than zero
    ''' or DateTime.MinValue, which keeps "not assigned" distinct from a real value.
    ''' </summary>
    Private _AppraisalId As Integer?
    Private _Code As String
    Private _Name As String
    Private _SeqNo As Integer?
    Private _Remarks As String
    Private _Status As Integer?
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Leaves every field Nothing, so each property returns Nothing until it is assigned.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies each argument straight into its field in declaration order, with no validation;
    ''' passing Nothing for name, seqno or status is accepted even though their attributes declare
    ''' AllowDbNull as False.
    ''' </summary>
    Public Sub New(appraisalid As Integer?, code As String, name As String, seqno As Integer?, remarks As String, status As Integer?, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
        _AppraisalId = appraisalid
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

    ''' <summary>
    ''' The attribute marks AppraisalId as the Int32 primary key, identity and auto-increment
    ''' column, read-only and never null, with precision 10.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AppraisalId As Integer?
        Get
            Return _AppraisalId
        End Get
        Set(value As Integer?)
            ' The setter accepts any value, including Nothing, regardless of the IsReadOnly and
            ' IsIdentity flags above.
            _AppraisalId = value
        End Set
    End Property
    ''' <summary>
    ''' Code maps to a nullable varchar column of size 10; the setter does not shorten values, so an
    ''' 11-character string is stored in the object as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
        End Set
    End Property
    ''' <summary>
    ''' Name maps to a varchar column of size 100 declared not nullable; the property itself can
    ''' still hold Nothing, as its default does.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' SeqNo maps to a non-nullable int column; its Integer? type still lets it start and remain
    ''' Nothing in memory.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property SeqNo As Integer?
        Get
            Return _SeqNo
        End Get
        Set(value As Integer?)
            _SeqNo = value
        End Set
    End Property
    ''' <summary>
    ''' Remarks maps to a nullable varchar column of size 255, the widest string column in this
    ''' class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(value As String)
            _Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' Status maps to a non-nullable int column; no meaning is assigned to particular values in
    ''' this class, and any Integer or Nothing is stored.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property Status As Integer?
        Get
            Return _Status
        End Get
        Set(value As Integer?)
            _Status = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy maps to a nullable int column, so Nothing here is consistent with the column's
    ''' declared nullability.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(value As Integer?)
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedOn is the only column whose attribute sets HasDefaultValue to True; the property
    ''' still starts as Nothing, so any default applies only outside this object. The datetime
    ''' precision 23 and scale 3 describe millisecond fractions.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(value As DateTime?)
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedBy mirrors CreatedBy: a nullable int column with no declared default.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedOn mirrors CreatedOn in type, size and precision but declares no default value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing,
        NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(value As DateTime?)
            ' Like the other setters, this stores the value as given; nothing in the class updates
            ' it when other properties change.
            _LastModifiedOn = value
        End Set
    End Property
End Class

    
End Namespace
