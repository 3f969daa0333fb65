Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports System.Data.Common
Namespace Model


#Region "g_EthinicGroup class."

''' <summary>
''' Plain entity for one g_EthinicGroup row: a string key, a name and four audit fields. The audit
''' fields are Nullable so the data layer can tell "not set" apart from a real value: Update skips
''' an unset field, and Insert writes it as NULL.
''' </summary>
Public Class g_EthinicGroup
    ''' <summary>
    ''' Backing fields. Nothing is validated, so any value, including Nothing, is stored as given.
    ''' </summary>
    Private _EthenicGroupId As String
    Private _Name As String
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)

    ''' <summary>
    ''' Leaves every field at its default: Nothing for the strings, no value for the Nullables.
    ''' BuildList and ToListOfObjects both create entities through this parameterless constructor.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets all six fields in one call. Passing Nothing for a Nullable argument is the same as
    ''' leaving that field unset.
    ''' </summary>
    Public Sub New(ByVal ethenicgroupid As String, ByVal name As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        _EthenicGroupId = ethenicgroupid
        _Name = name
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The metadata marks EthenicGroupId as a varchar of size 50, flagged IsPrimaryKey, with
    ''' AllowDbNull False. The data layer uses this property as the key in keyed Update and Delete
    ''' and in RetrieveByKey.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="EthenicGroupId", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property EthenicGroupId() As String
        Get
            Return _EthenicGroupId
        End Get
        Set(ByVal value As String)
            _EthenicGroupId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata gives Name as a varchar of size 100 with AllowDbNull False. Update treats
    ''' Nothing as "leave unchanged", while Insert sends Nothing as NULL.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable int column. In Update, Integer.MinValue writes NULL, while an unset value leaves
    ''' the column as it is.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The only column whose metadata sets HasDefaultValue True, with DefaultValue 0. Both Insert
    ''' and Update write DateTime.MinValue as NULL.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable int column, handled the same way as CreatedBy in the data layer.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime column, handled the same way as CreatedOn, with DateTime.MinValue mapped
    ''' to NULL.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property


End Class

#End Region


End Namespace
