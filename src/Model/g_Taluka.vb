' Holds one row of the g_Taluka table as a plain in-memory object: nine private fields, each
' exposed through an Overridable property whose AdDbColumnInfo attribute records the column name,
' database type, size, nullability and key flags. Values come in either through the full
' constructor or through property setters after the parameterless constructor, and go out only
' through the getters, which return the stored field unchanged. No method checks a value against
' its attribute, so Nothing, an over-long string or a new identity value is stored exactly as
' given.
Namespace Model
''' <summary>
''' Inherits AdEntity, so an instance can go wherever an AdEntity is expected; g_Title in this
''' namespace declares no such base.
''' </summary>
Public Class g_Taluka : Inherits AdEntity

    ''' <summary>
    ''' Every field is either Nullable or a String, so an instance built with the parameterless
    ''' constructor holds Nothing in all nine until a property is set.
    ''' </summary>
    Private _TalukaId As Nullable(Of Integer)
    Private _BlockId As Nullable(Of Integer)
    Private _Code As String
    Private _Name As String
    Private _IsActive As Nullable(Of Boolean)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)


    ''' <summary>
    ''' Leaves every field at Nothing; callers then fill the properties one at a time.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Assigns the nine arguments positionally in column order. TalukaId and BlockId are both
    ''' Nullable(Of Integer), as are CreatedBy and LastModifiedBy, so swapping two of them still
    ''' compiles: New(5, 2, ...) sets TalukaId to 5 and BlockId to 2, while New(2, 5, ...) quietly
    ''' reverses them.
    ''' </summary>
    Public Sub New(ByVal talukaid As Nullable(Of Integer), ByVal blockid As Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal isactive As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))

        ' No explicit MyBase.New call appears here; Visual Basic inserts the call to the base's
        ' parameterless constructor, so both constructors run the same base setup before these
        ' assignments.
        _TalukaId = talukaid
        _BlockId = blockid
        _Code = code
        _Name = name
        _IsActive = isactive
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only. The
    ''' property still has a public setter, and it holds Nothing on a new instance until a value is
    ''' assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TalukaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TalukaId() As Nullable(Of Integer)
        Get
            Return _TalukaId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _TalukaId = value
        End Set
    End Property


    ''' <summary>
    ''' AllowDbNull is True and IsForeignKey is False for this column, so by the attribute Nothing
    ''' is an accepted stored value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BlockId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BlockId() As Nullable(Of Integer)
        Get
            Return _BlockId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _BlockId = value
        End Set
    End Property


    ''' <summary>
    ''' ColumnSize 10 with varchar here, against 128 with nvarchar for Name. The setter neither
    ''' trims nor cuts, so a longer string stays whole in the field.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property


    ''' <summary>
    ''' AllowDbNull is False for Name, yet the String field accepts Nothing; the attribute records
    ''' the rule and the property does not apply it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property


    ''' <summary>
    ''' Typed Nullable(Of Boolean) although the attribute marks the column non-null, so a reader
    ''' must handle HasValue being False on an unfilled instance.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsActive() As Nullable(Of Boolean)
        Get
            Return _IsActive
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsActive = value
        End Set
    End Property


    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property


    ''' <summary>
    ''' CreatedOn is the only column in this class whose attribute sets HasDefaultValue to True.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property


    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn both allow null and are set independently; nothing here
    ''' keeps them paired or checks LastModifiedOn against CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property


    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the DateTime as given, with no change to its Kind or time zone.
            _LastModifiedOn = value
        End Set
    End Property


End Class
End Namespace
