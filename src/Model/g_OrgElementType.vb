' Holds one row of the g_OrgElementType table as six nullable fields, each exposed through an
' overridable property that carries column metadata. The data access class reads and writes these
' properties: Insert sends a Nothing value as DBNull, Update leaves a Nothing property out of its
' set clause, and reading a row leaves each DBNull column as Nothing. The conversions between rows
' and objects match columns to properties by the property name through reflection, so each
' property name must stay equal to its column name.
Imports System
Imports System.Data
Imports AdDataAccessComponent

Namespace Model


''' <summary>
''' The entity class that maps to the database table "g_OrgElementType".
''' </summary>
Public Class g_OrgElementType
#Region "G_ ElementTypeBLC.vb Declare Variables and Constructors"
    ''' <summary>
    ''' Identity key of the row. Insert does not set this field; the new value returned by
    ''' scope_identity comes back only through Insert's ByRef argument, so a caller must copy it
    ''' here before it can update or delete by key.
    ''' </summary>
    Private _OrgElementTypeId As Integer?
    ''' <summary>
    ''' Nothing makes Insert send DBNull and makes Update leave the column unchanged. An empty
    ''' string is not Nothing, so Update writes it.
    ''' </summary>
    Private _Name As String
    ''' <summary>
    ''' Integer.MinValue is handled differently by the two writers. With CreatedBy =
    ''' Integer.MinValue, Update writes NULL, but Insert writes -2147483648 as an ordinary value.
    ''' </summary>
    Private _CreatedBy As Integer?
    ''' <summary>
    ''' Both Insert and Update send DateTime.MinValue as DBNull, so a date of MinValue cannot be
    ''' stored as itself.
    ''' </summary>
    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' Treated like CreatedBy, so Integer.MinValue becomes NULL only on update.
    ''' </summary>
    Private _LastModifiedBy As Integer?
    ''' <summary>
    ''' Treated like CreatedOn, so DateTime.MinValue becomes NULL on both insert and update.
    ''' </summary>
    Private _LastModifiedOn As DateTime?

    ''' <summary>
    ''' Every field starts as Nothing. If an object that has only its key set is passed to Update,
    ''' the set clause is empty, so Update returns 0 without running any command.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are stored as given, with no checks. A MinValue or Nothing is interpreted only
    ''' later, when the data access class writes the object.
    ''' </summary>
    Public Sub New(ByVal orgelementtypeid As Integer?, ByVal name As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
        Me._OrgElementTypeId = orgelementtypeid
        Me._Name = name
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

#Region "Databased Column Properties"


    ''' <summary>
    ''' OrgElementTypeId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementTypeId() As Integer?
        Get
            Return Me._OrgElementTypeId
        End Get
        Set(ByVal value As Integer?)
            ' The setter does no validation. Even the identity key can be overwritten, and Update
            ' and Delete without criteria then target whatever key is stored here.
            Me._OrgElementTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Name.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Integer?)
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            ' No conversion happens here. A stored DateTime.MinValue is kept until a write turns
            ' it into DBNull.
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            Me._LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            ' ToDataTable reads this property through reflection. A Nothing value becomes a DBNull
            ' cell, and the Nullable(Of DateTime) type gives the column the type System.DateTime.
            Me._LastModifiedOn = value
        End Set
    End Property

#End Region

#End Region


End Class

End Namespace
