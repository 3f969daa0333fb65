' Represents one row of a non-individual client type table as an in-memory object whose seven
' nullable fields map one-to-one to database columns. Each public property is a plain get/set over
' a private backing field. An AdDbColumnInfoAttribute on each property records that column's name,
' database type, size, nullability and key flags. Values come in through the full constructor or
' the setters, and nothing here validates, converts or fills any value, so the caller owns every
' field, including the audit columns.
Imports System
Imports AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Inherits from AdEntity and adds only column-backed state, with no behaviour of its own.
    ''' </summary>
    Public Class g_NonIndiClientType
        Inherits AdEntity

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at Nothing, so an object built this way has no key and no audit data
        ''' until the caller sets them.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Writes the backing fields directly instead of going through the Overridable properties,
        ''' so overrides in a derived class do not run during construction; any argument may be
        ''' Nothing.
        ''' </summary>
        Public Sub New(nonindiclienttypeid As Integer?, code As String, name As String, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
            _NonIndiClientTypeId = nonindiclienttypeid
            _Code = code
            ' The parameter name differs from the property NAME only in case, and VB names are
            ' case-insensitive, so here name means the parameter and the value is stored through
            ' the field _NAME.
            _NAME = name
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Can hold Nothing even though the column metadata below declares AllowDbNull False.
        ''' </summary>
        Private _NonIndiClientTypeId As Integer?

        ''' <summary>
        ''' The metadata marks this column as identity, auto-increment, primary key and read-only,
        ''' yet the setter below still accepts any value, including Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NonIndiClientTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CByte(10), NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property NonIndiClientTypeId() As Integer?
            Get
                Return _NonIndiClientTypeId
            End Get
            Set(value As Integer?)
                _NonIndiClientTypeId = value
            End Set
        End Property

        Private _Code As String

        ''' <summary>
        ''' ColumnSize 128 describes the nvarchar column, but the setter stores the string as given,
        ''' so a longer value or Nothing is not rejected here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=Byte.MaxValue, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")>
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(value As String)
                _Code = value
            End Set
        End Property

        Private _NAME As String

        ''' <summary>
        ''' Same shape as Code: a nullable nvarchar column of size 128 with no length check in the
        ''' setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="NAME", ColumnOrdinal:=0, ColumnSize:=128, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=Byte.MaxValue, NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")>
        Public Overridable Property NAME() As String
            Get
                Return _NAME
            End Get
            Set(value As String)
                _NAME = value
            End Set
        End Property

        ''' <summary>
        ''' This and the three audit fields after it are ordinary nullable values; this class never
        ''' stamps them, so whoever creates or updates a row must set them.
        ''' </summary>
        Private _CreatedBy As Integer?

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CByte(10), NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As DateTime?

        ''' <summary>
        ''' Mapped as a SQL datetime column; the DateTime? value is passed through with no time zone
        ''' or range conversion.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CByte(23), NumericScale:=CByte(3), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(value As DateTime?)
                _CreatedOn = value
            End Set
        End Property

        Private _LastModifiedBy As Integer?

        ''' <summary>
        ''' Like CreatedBy, an Int32 column that allows nulls.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CByte(10), NumericScale:=Byte.MaxValue, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As DateTime?

        ''' <summary>
        ''' Paired with LastModifiedBy; setting one does not update the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=CByte(23), NumericScale:=CByte(3), ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(value As DateTime?)
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class
End Namespace
