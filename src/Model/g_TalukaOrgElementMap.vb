' Holds one row of g_TalukaOrgElementMap, a link record whose two foreign-key properties point at
' g_Taluka.TalukaId and g_OrgElement.OrgElementId, so each instance pairs one taluka with one org
' element. Like g_Taluka, it keeps seven nullable values in private fields and exposes them
' through Overridable properties carrying AdDbColumnInfo metadata, filled either through the full
' constructor or one setter at a time. Nothing in the class checks that either referenced row
' exists or that a pair is not repeated.
Namespace Model
''' <summary>
''' Inherits AdEntity, the same base as g_Taluka.
''' </summary>
Public Class g_TalukaOrgElementMap : Inherits AdEntity

    ''' <summary>
    ''' Has no name or IsActive column; the row carries only its own key, the two links and the four
    ''' audit columns.
    ''' </summary>
    Private _TalukaOrgElementMapId As Nullable(Of Integer)
    Private _TalukaId As Nullable(Of Integer)
    Private _OrgElementId As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)


    ''' <summary>
    ''' Leaves all seven fields at Nothing, including both link ids.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Arguments go to fields in declared order, and the first three are all Nullable(Of Integer).
    ''' New(1, 7, 3, ...) sets the map id to 1, TalukaId to 7 and OrgElementId to 3, and any
    ''' reordering of these compiles unnoticed.
    ''' </summary>
    Public Sub New(ByVal talukaorgelementmapid As Nullable(Of Integer), ByVal talukaid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))

        _TalukaOrgElementMapId = talukaorgelementmapid
        _TalukaId = talukaid
        _OrgElementId = orgelementid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


    ''' <summary>
    ''' Identity, auto-increment, primary key and read-only per the attribute, with IsForeignKey
    ''' False; the setter still takes any value, Nothing included.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TalukaOrgElementMapId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TalukaOrgElementMapId() As Nullable(Of Integer)
        Get
            Return _TalukaOrgElementMapId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _TalukaOrgElementMapId = value
        End Set
    End Property


    ''' <summary>
    ''' FkTableName g_Taluka and FkColumnName TalukaId tie this to the primary key of g_Taluka.
    ''' AllowDbNull is False, yet a new instance holds Nothing here until it is set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TalukaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TalukaId", FkTableName:="g_Taluka", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TalukaId() As Nullable(Of Integer)
        Get
            Return _TalukaId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _TalukaId = value
        End Set
    End Property


    ''' <summary>
    ''' Points at OrgElementId in g_OrgElement. IsUnique is False on both link columns, so the
    ''' attribute records no rule against the same pair appearing twice.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As Nullable(Of Integer)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _OrgElementId = value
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
    ''' As in g_Taluka, CreatedOn is the one column here with HasDefaultValue True.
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
    ''' CreatedBy and LastModifiedBy are plain integers with IsForeignKey False; the attribute ties
    ''' them to no table.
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


    ''' <summary>
    ''' Last column of the row; the audit pair is stored as given, with no ordering check against
    ''' CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property


End Class
End Namespace
