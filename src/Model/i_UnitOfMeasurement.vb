' Holds one unit-of-measurement record (identity key, short code, name, and who created or last
' changed it and when) as a plain in-memory object. Every value lives in a private field exposed
' through a get/set property, and each property carries an AdDbColumnInfoAttribute that describes
' its database column: name, type, size, nullability and key flags. The class does no validation,
' so any rules in that metadata hold only if other code enforces them.
Option Explicit On
Option Strict On
Option Infer Off

Imports Pelravia.Practices.Framework.Entity

Namespace Model

Public Class i_UnitOfMeasurement

    ''' <summary>
    ''' The key is Nullable so that an unset id (Nothing) can be told apart from an id of 0.
    ''' </summary>
    Private _UnitOfMeasurementId As System.Nullable(Of Integer)
    Private _Code As String
    Private _Name As String
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves every field Nothing, so a caller fills the object property by property.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field without checks. CreatedBy and LastModifiedBy
    ''' share a type, as do CreatedOn and LastModifiedOn, so swapping them by position still
    ''' compiles. For example, New(Nothing, "KG", "Kilogram", 5, someDate, Nothing, Nothing) gives a
    ''' record with no id, created by user 5 and never modified.
    ''' </summary>
    Public Sub New(ByVal unitofmeasurementid As System.Nullable(Of Integer), ByVal code As String, ByVal name As String, _
                    ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), _
                    ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        MyBase.New()

        _UnitOfMeasurementId = unitofmeasurementid
        _Code = code
        _Name = name
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The metadata marks this as an identity, auto-increment, read-only primary key, but the
    ''' property still has a public setter, so the class itself does not stop assignment. Every
    ''' property declares ColumnOrdinal 0, so only ColumnName tells the columns apart.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="UnitOfMeasurementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property UnitOfMeasurementId() As System.Nullable(Of Integer)
        Get
            ' Nullable(Of Integer) is a value type, so the caller gets its own copy and changing
            ' it does not touch the stored field.
            Dim unitofmeasurementId1 As System.Nullable(Of Integer) = Me._UnitOfMeasurementId
            Return unitofmeasurementId1
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._UnitOfMeasurementId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata allows up to 10 varchar characters and no null, yet the setter accepts Nothing
    ''' or a longer string unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Code() As String
        Get
            Dim code1 As String = Me._Code
            Return code1
        End Get
        Set(ByVal value As String)
            Me._Code = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike Code, this column is described as nullable, with room for 30 characters.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Dim name1 As String = Me._Name
            Return name1
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and CreatedOn form the creation audit pair, and the class does not require them to
    ''' be set together.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Dim createdBy1 As System.Nullable(Of Integer) = Me._CreatedBy
            Return createdBy1
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only column whose metadata records HasDefaultValue. The property itself still
    ''' starts as Nothing, because nothing in this class applies that default.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Dim createdOn1 As System.Nullable(Of DateTime) = Me._CreatedOn
            Return createdOn1
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy pairs with LastModifiedOn, and as with the creation fields, neither is filled
    ''' in automatically when another property changes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Dim lastModifiedBy1 As System.Nullable(Of Integer) = Me._LastModifiedBy
            Return lastModifiedBy1
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' No default is recorded here, so a record that has never been modified keeps Nothing unless a
    ''' caller sets it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Dim lastModifiedOn1 As System.Nullable(Of DateTime) = Me._LastModifiedOn
            Return lastModifiedOn1
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
