' Holds one row that links a module to a menu entry, with audit fields for who created and last
' changed it and when. Each column lives in a private Nullable field, so any value can be Nothing.
' Each field is exposed through an Overridable property that carries an AdDbColumnInfo attribute
' recording the column's name, database type, size, precision, key flags and foreign-key target.
' The class adds no logic of its own: setters and the constructor store values as given, and
' getters return them unchanged. ModuleId and MenuId are marked as foreign keys to a_Module and
' a_Menus.
Imports Pelravia.DataAccess.Attributes
Imports System.Data.SqlTypes
Imports AdDataAccessComponent.BusinessComponent

Namespace Model
Public Class a_ModuleMenuMap
    Inherits AdEntity
#Region "Member Variable Declarations"
    ''' <summary>
    ''' Nullable, so the key can be Nothing even though its attribute marks the column as not
    ''' allowing nulls, for example on an instance built with the empty constructor.
    ''' </summary>
    Private _ModuleMenuMapId As System.Nullable(Of Integer)
    Private _ModuleId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Decimal rather than Integer because the attribute describes a numeric(18,0) column; with
    ''' scale 0 it holds whole numbers of up to 18 digits.
    ''' </summary>
    Private _MenuId As System.Nullable(Of Decimal)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field as Nothing, so values are then set one by one through the properties.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its field without checks, so Nothing, zero or out-of-range ids are
    ''' stored as given. Four parameters are Nullable(Of Integer) and two are Nullable(Of DateTime),
    ''' so swapped arguments of the same type still compile.
    ''' </summary>
    Public Sub New([modulemenumapid] As System.Nullable(Of Integer), [moduleid] As System.Nullable(Of Integer), [menuid] As System.Nullable(Of Decimal), [createdby] As System.Nullable(Of Integer), [createdon] As System.Nullable(Of DateTime), [lastmodifiedby] As System.Nullable(Of Integer), [lastmodifiedon] As System.Nullable(Of DateTime))
        Me._ModuleMenuMapId = [modulemenumapid]
        Me._ModuleId = [moduleid]
        Me._MenuId = [menuid]
        Me._CreatedBy = [createdby]
        Me._CreatedOn = [createdon]
        Me._LastModifiedBy = [lastmodifiedby]
        Me._LastModifiedOn = [lastmodifiedon]
    End Sub

#End Region


#Region "Public Properties"

    ''' <summary>
    ''' Marked as identity, auto-increment, primary key and read-only, so the column's value comes
    ''' from the database; the setter itself still accepts any value, including Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ModuleMenuMapId", ColumnOrdinal:=0, ColumnSize:=4,
        IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing,
        DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True,
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,
        ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property ModuleMenuMapId() As System.Nullable(Of Integer)
        Get
            Return _ModuleMenuMapId
        End Get
        Set(value As System.Nullable(Of Integer))
            _ModuleMenuMapId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to the ModuleId column of a_Module; AllowDbNull is True, so a map row may carry
    ''' no module.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ModuleId", ColumnOrdinal:=0, ColumnSize:=4,
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
        DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False,
        IsForeignKey:=True, FkColumnName:="ModuleId", FkTableName:="a_Module", NumericPrecision:=10, NumericScale:=255,
        ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property ModuleId() As System.Nullable(Of Integer)
        Get
            Return _ModuleId
        End Get
        Set(value As System.Nullable(Of Integer))
            _ModuleId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to MenuId in a_Menus; the provider type is SqlDecimal to match the numeric
    ''' column, and the Nullable(Of Decimal) property matches the same key's type in
    ''' a_ResponsibilityRights.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MenuId", ColumnOrdinal:=0, ColumnSize:=17,
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
        DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False,
        IsForeignKey:=True, FkColumnName:="MenuId", FkTableName:="a_Menus", NumericPrecision:=18, NumericScale:=0,
        ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="numeric")>
    Public Overridable Property MenuId() As System.Nullable(Of Decimal)
        Get
            Return _MenuId
        End Get
        Set(value As System.Nullable(Of Decimal))
            _MenuId = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit field with no default value in its attribute; the class leaves it Nothing until a
    ''' caller sets it and never fills it on its own.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4,
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
        DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False,
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,
        ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Described as a datetime column with precision 23 and scale 3, so it keeps milliseconds at
    ''' most; a .NET DateTime held here can carry finer ticks, and a value read back after saving
    ''' may differ slightly.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8,
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
        DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False,
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,
        ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Like CreatedBy, set only by callers; changing other properties does not update it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4,
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
        DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False,
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,
        ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime description as CreatedOn; the class does not stamp it when other properties
    ''' change, so callers must set it on each modification.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8,
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing,
        DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False,
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,
        ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
#End Region
End Class
End Namespace
