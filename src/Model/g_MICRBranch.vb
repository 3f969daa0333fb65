' Holds one branch row as an in-memory object. There are twelve private fields, one per column,
' and each is exposed through an Overridable property. Each property's AdDbColumnInfo attribute
' gives the column name, DbType, SQL type, size, nullability and key or foreign-key role. An
' instance is filled either through the parameterless constructor and then the property setters,
' or in one call through the twelve-argument constructor, which copies its arguments into the
' fields in declaration order. Getters return the field and setters overwrite it with no
' conversion or checks, so declared sizes and nullability are not enforced by this class.
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.ComponentModel

Namespace Model
''' <summary>
''' Value-type columns are held as Nullable, so an unset value (Nothing) can be told apart from zero
''' or DateTime.MinValue, and a new object can exist before its identity key has a value.
''' </summary>
Public Class g_MICRBranch
    Inherits AdEntity
#Region " DataMembers "
	''' <summary>
	''' Nothing after the parameterless constructor; its attribute declares an identity column, so a
	''' fresh object has no id until one is assigned.
	''' </summary>
	Private _MICRBranchId As Nullable(Of Int32)
	Private _MICRCityId As Nullable(Of Int32)
	Private _MICRBankId As Nullable(Of Int32)
	''' <summary>
	''' String fields start as Nothing, not as an empty string, when the parameterless constructor
	''' is used.
	''' </summary>
	Private _MICRBranchCode As String
	Private _MICRBranchName As String
	Private _BranchMICRCode As String
	''' <summary>
	''' Backs the only string property whose column is declared nullable.
	''' </summary>
	Private _IFSCCode As String
	Private _CreatedBy As Nullable(Of Int32)
	Private _CreatedOn As Nullable(Of DateTime)
	''' <summary>
	''' Spelled LastModifyBy here, matching its column name; g_NonIndiClientDocMap spells the same
	''' idea LastModifiedBy.
	''' </summary>
	Private _LastModifyBy As Nullable(Of Int32)
	Private _LastModifiedOn As Nullable(Of DateTime)
	''' <summary>
	''' Its column is declared uniqueidentifier and not nullable, yet the field holds Nothing until
	''' something assigns it.
	''' </summary>
	Private _msrepl_tran_version As Nullable(Of Guid)
#End Region

#Region " Constructors "

	''' <summary>
	''' Leaves every field at Nothing; callers then fill the object through the property setters.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are positional and several share a type: three Nullable Int32 ids, then four
	''' strings. Swapping micrcityid and micrbankid, or micrbranchcode and branchmicrcode, still
	''' compiles and stores each value in the other's field, so named arguments make calls safer.
	''' </summary>
	Public Sub New(ByVal micrbranchid As Nullable(Of Int32),ByVal micrcityid As Nullable(Of Int32),ByVal micrbankid As Nullable(Of Int32),ByVal micrbranchcode As String,ByVal micrbranchname As String,ByVal branchmicrcode As String,ByVal ifsccode As String,ByVal createdby As Nullable(Of Int32),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifyby As Nullable(Of Int32),ByVal lastmodifiedon As Nullable(Of DateTime),ByVal msrepl_tran_version As Nullable(Of Guid))
		' Runs the AdEntity parameterless constructor before any field of this class is assigned.
		MyBase.New
		Me._MICRBranchId = micrbranchid
		Me._MICRCityId = micrcityid
		Me._MICRBankId = micrbankid
		Me._MICRBranchCode = micrbranchcode
		Me._MICRBranchName = micrbranchname
		Me._BranchMICRCode = branchmicrcode
		Me._IFSCCode = ifsccode
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifyBy = lastmodifyby
		Me._LastModifiedOn = lastmodifiedon
		Me._msrepl_tran_version = msrepl_tran_version
	End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The attribute declares the primary key as identity, auto-increment, read-only and not
    ''' nullable. The setter below still stores any value, including Nothing, because nothing in
    ''' this class consults those flags.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=True, _
            ColumnName:="MICRBranchId", _
            DbType:=DbType.Int32, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=True, _
            IsAutoIncrement:=True, _
            NumericPrecision:=10, _
            NumericScale:=255, _
            IsReadOnly:=True, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=False, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property MICRBranchId() As Nullable(Of Int32)
        Get
            Return Me._MICRBranchId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._MICRBranchId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to MICRCityId in g_MICRCity. The column disallows null, although the Nullable
    ''' property type lets Nothing be held in memory.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="MICRCityId", _
            DbType:=DbType.Int32, _
            FkColumnName:="MICRCityId", _
            FkTableName:="g_MICRCity", _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=10, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=True, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property MICRCityId() As Nullable(Of Int32)
        Get
            Return Me._MICRCityId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._MICRCityId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to MICRBankId in g_MICRBank, declared the same way as MICRCityId: int, size 4,
    ''' not nullable.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="MICRBankId", _
            DbType:=DbType.Int32, _
            FkColumnName:="MICRBankId", _
            FkTableName:="g_MICRBank", _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=10, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=True, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property MICRBankId() As Nullable(Of Int32)
        Get
            Return Me._MICRBankId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._MICRBankId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared varchar with ColumnSize 50 and no nulls. The setter neither trims nor checks
    ''' length, so a 60-character value is kept in full on the object.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="MICRBranchCode", _
            DbType:=DbType.String, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=255, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=False, _
            DataType:=GetType(System.String), _
            DataTypeName:=Nothing, _
            ColumnSize:=50, _
            CoreDbType:="varchar", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLString), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property MICRBranchCode() As String
        Get
            Return Me._MICRBranchCode
        End Get
        Set(ByVal Value As String)
            Me._MICRBranchCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Same declaration as MICRBranchCode except ColumnSize, which is 500 here.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="MICRBranchName", _
            DbType:=DbType.String, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=255, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=False, _
            DataType:=GetType(System.String), _
            DataTypeName:=Nothing, _
            ColumnSize:=500, _
            CoreDbType:="varchar", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLString), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property MICRBranchName() As String
        Get
            Return Me._MICRBranchName
        End Get
        Set(ByVal Value As String)
            Me._MICRBranchName = Value
        End Set
    End Property

    ''' <summary>
    ''' Distinct from MICRBranchCode in both column name and size (500 against 50), so the two code
    ''' properties must not be mixed up when mapping values.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="BranchMICRCode", _
            DbType:=DbType.String, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=255, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=False, _
            DataType:=GetType(System.String), _
            DataTypeName:=Nothing, _
            ColumnSize:=500, _
            CoreDbType:="varchar", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLString), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property BranchMICRCode() As String
        Get
            Return Me._BranchMICRCode
        End Get
        Set(ByVal Value As String)
            Me._BranchMICRCode = Value
        End Set
    End Property

    ''' <summary>
    ''' The only string column in this class declared nullable, so Nothing is a legitimate stored
    ''' value here.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="IFSCCode", _
            DbType:=DbType.String, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=255, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=True, _
            IsForeignKey:=False, _
            DataType:=GetType(System.String), _
            DataTypeName:=Nothing, _
            ColumnSize:=50, _
            CoreDbType:="varchar", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLString), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property IFSCCode() As String
        Get
            Return Me._IFSCCode
        End Get
        Set(ByVal Value As String)
            Me._IFSCCode = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifyBy and LastModifiedOn are all declared nullable, so a record
    ''' with no audit values is representable.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="CreatedBy", _
            DbType:=DbType.Int32, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=10, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=True, _
            IsForeignKey:=False, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as SQL datetime with NumericPrecision 23 and NumericScale 3. A .NET DateTime
    ''' carries finer ticks than that column type keeps.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="CreatedOn", _
            DbType:=DbType.DateTime, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=23, _
            NumericScale:=3, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=True, _
            IsForeignKey:=False, _
            DataType:=GetType(System.DateTime), _
            DataTypeName:=Nothing, _
            ColumnSize:=8, _
            CoreDbType:="datetime", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLDateTime), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' The column is named LastModifyBy, not LastModifiedBy, so anything matching properties to
    ''' columns by name must use this exact spelling.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="LastModifyBy", _
            DbType:=DbType.Int32, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=10, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=True, _
            IsForeignKey:=False, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        Get
            Return Me._LastModifyBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._LastModifyBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime declaration as CreatedOn. Nothing in this class sets it automatically when
    ''' other properties change.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="LastModifiedOn", _
            DbType:=DbType.DateTime, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=23, _
            NumericScale:=3, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=True, _
            IsForeignKey:=False, _
            DataType:=GetType(System.DateTime), _
            DataTypeName:=Nothing, _
            ColumnSize:=8, _
            CoreDbType:="datetime", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLDateTime), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            Me._LastModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared uniqueidentifier, ColumnSize 16, not nullable, with HasDefaultValue False in this
    ''' metadata.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="msrepl_tran_version", _
            DbType:=DbType.Guid, _
            FkColumnName:=Nothing, _
            FkTableName:=Nothing, _
            IsIdentity:=False, _
            IsAutoIncrement:=False, _
            NumericPrecision:=255, _
            NumericScale:=255, _
            IsReadOnly:=False, _
            ColumnOrdinal:=0, _
            HasDefaultValue:=False, _
            DefaultValue:=Nothing, _
            IsUnique:=False, _
            IsKey:=False, _
            AllowDbNull:=False, _
            IsForeignKey:=False, _
            DataType:=GetType(System.Guid), _
            DataTypeName:=Nothing, _
            ColumnSize:=16, _
            CoreDbType:="uniqueidentifier", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLGuid), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property msrepl_tran_version() As Nullable(Of Guid)
        Get
            Return Me._msrepl_tran_version
        End Get
        Set(ByVal Value As Nullable(Of Guid))
            Me._msrepl_tran_version = Value
        End Set
    End Property

#End Region

End Class
End Namespace
