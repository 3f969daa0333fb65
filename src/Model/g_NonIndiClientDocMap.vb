' Holds one row linking a client to a document type as an in-memory object. There are seven
' private fields, each exposed through an Overridable property whose AdDbColumnInfo attribute
' gives the column name, type, size, nullability and key or foreign-key role. An instance is
' filled either property by property after the parameterless constructor, or in one call through
' the seven-argument constructor, which copies its arguments into the fields in declaration order.
' Getters and setters pass values straight through with no checks, so the declared constraints are
' not enforced by this class.
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.ComponentModel

Namespace Model
''' <summary>
''' Unlike the two foreign keys on g_MICRBranch, both foreign keys here are declared nullable, so a
''' row can refer to a client without a document type, or the reverse.
''' </summary>
Public Class g_NonIndiClientDocMap
    Inherits AdEntity
#Region " DataMembers "
	''' <summary>
	''' Nothing until assigned; the attribute declares the column an identity.
	''' </summary>
	Private _NonIndiClientDocMapId As Nullable(Of Int32)
	''' <summary>
	''' The field, property and column all use the spelling Clientid, while the foreign-key target
	''' is written ClientId in b_Client.
	''' </summary>
	Private _Clientid As Nullable(Of Int32)
	Private _DocumentTypeId As Nullable(Of Int32)
	Private _CreatedBy As Nullable(Of Int32)
	Private _CreatedOn As Nullable(Of DateTime)
	''' <summary>
	''' Spelled LastModifiedBy here, unlike LastModifyBy on g_MICRBranch.
	''' </summary>
	Private _LastModifiedBy As Nullable(Of Int32)
	Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region " Constructors "

	''' <summary>
	''' Leaves every field at Nothing; the setters fill the object afterwards.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Five of the seven parameters are Nullable Int32 and two are Nullable DateTime. Swapping
	''' clientid and documenttypeid, or createdby and lastmodifiedby, compiles without warning and
	''' stores the values in the wrong fields.
	''' </summary>
	Public Sub New(ByVal nonindiclientdocmapid As Nullable(Of Int32),ByVal clientid As Nullable(Of Int32),ByVal documenttypeid As Nullable(Of Int32),ByVal createdby As Nullable(Of Int32),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifiedby As Nullable(Of Int32),ByVal lastmodifiedon As Nullable(Of DateTime))
		' Runs the AdEntity parameterless constructor before any field of this class is set.
		MyBase.New
		Me._NonIndiClientDocMapId = nonindiclientdocmapid
		Me._Clientid = clientid
		Me._DocumentTypeId = documenttypeid
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The attribute declares the primary key as identity, auto-increment, read-only and not
    ''' nullable. The setter still stores whatever it is given, including Nothing.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=True, _
            ColumnName:="NonIndiClientDocMapId", _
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
    Public Overridable Property NonIndiClientDocMapId() As Nullable(Of Int32)
        Get
            Return Me._NonIndiClientDocMapId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._NonIndiClientDocMapId = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key into b_Client. The column accepts null, so Nothing is a valid stored value and
    ''' not only an unset one.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="Clientid", _
            DbType:=DbType.Int32, _
            FkColumnName:="ClientId", _
            FkTableName:="b_Client", _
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
            IsForeignKey:=True, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property Clientid() As Nullable(Of Int32)
        Get
            Return Me._Clientid
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._Clientid = Value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key whose FkColumnName and FkTableName are written with a lower-case leading letter,
    ''' as given. The column itself is named DocumentTypeId.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="DocumentTypeId", _
            DbType:=DbType.Int32, _
            FkColumnName:="documentTypeId", _
            FkTableName:="b_documentType", _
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
            IsForeignKey:=True, _
            DataType:=GetType(System.Int32), _
            DataTypeName:=Nothing, _
            ColumnSize:=4, _
            CoreDbType:="int", _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SQLInt32), _
            ColumnDescription:=Nothing)> _
    Public Overridable Property DocumentTypeId() As Nullable(Of Int32)
        Get
            Return Me._DocumentTypeId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._DocumentTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the three audit properties after it are nullable int or datetime columns with no
    ''' declared default value.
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
    ''' Declared as SQL datetime with precision 23 and scale 3, the same declaration as CreatedOn on
    ''' g_MICRBranch.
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
    ''' The column is named LastModifiedBy here but LastModifyBy on g_MICRBranch, so code handling
    ''' both classes cannot find this audit column under one fixed name.
    ''' </summary>
    <AdDbColumnInfo(IsPrimaryKey:=False, _
            ColumnName:="LastModifiedBy", _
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
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me._LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime declaration as CreatedOn. Nothing in this class updates it when other
    ''' properties change.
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

#End Region

End Class
End Namespace
