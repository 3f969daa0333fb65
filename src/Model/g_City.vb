' Holds one g_City row as seven nullable fields behind pass-through properties that do no
' checking, so what each value means is decided by how the data access code reads it. A property
' left as Nothing marks its column as unset: Update leaves that column out of its SET list, while
' Insert stores NULL for it. BuildList and ToListOfObjects fill instances from rows and leave a
' property Nothing when its column is DBNull. ToDataTable builds rows by reflecting over these
' public properties, so each property name must match a column name; ToListOfObjects indexes each
' row by property name.
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common

Namespace Model

    ''' <summary>
    ''' Represents a row of data in the <c>g_City</c> table.
    ''' </summary>
    Public Class g_City

#Region "g_City Constructors"


        ''' <summary>
        ''' Initializes a new instance of the <see cref="g_City"/> class.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Initializes a new instance of the <see cref="g_City"/> class.
        ''' </summary>
        Public Sub New(cityid As Integer?, stateid As Integer?, cityname As String, createdby As Integer?, createdon As DateTime?, lastmodifyby As Integer?, lastmodifiedon As DateTime?)
            ' Each argument is stored unchanged, so passing Nothing gives a property that Update
            ' skips rather than clears. To write NULL through Update, set a nullable Integer
            ' column to Integer.MinValue or a date column to DateTime.MinValue.
            Me._CityId = cityid
            Me._StateId = stateid
            Me._CityName = cityname
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "g_City Properties"

        ''' <summary>
        ''' Insert never sends this key. The new identity comes back only through Insert's ByRef
        ''' CityId argument, so a caller must copy it here before a keyed Update or Delete on the
        ''' same object. When a DataTable is passed to ToListOfObjects, SetValue copies the cell
        ''' straight into this Integer? field, so the column must hold Int32 values or DBNull.
        ''' </summary>
        Private _CityId As Integer?


        ''' <summary>
        ''' Represents column CityId in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NOT NULL , Primary Key , Identity,
        ''' Data Type: int
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CityId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CityId() As Integer?
            Get
                Return _CityId
            End Get
            Set(value As Integer?)
                _CityId = value
            End Set
        End Property

        Private _StateId As Integer?


        ''' <summary>
        ''' Represents column StateId in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NOT NULL , Foreign Key,
        ''' Data Type: int
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="StateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="StateId", FkTableName:="g_State", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property StateId() As Integer?
            Get
                Return _StateId
            End Get
            Set(value As Integer?)
                _StateId = value
            End Set
        End Property

        ''' <summary>
        ''' Only Nothing counts as unset here. An empty string is not Nothing, so both Insert and
        ''' Update send it as an empty value, not as NULL.
        ''' </summary>
        Private _CityName As String


        ''' <summary>
        ''' Represents column CityName in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NOT NULL ,
        ''' Data Type: varchar
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="CityName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property CityName() As String
            Get
                Return _CityName
            End Get
            Set(value As String)
                _CityName = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same Integer.MinValue rule as StateId: it is NULL in Update and an ordinary
        ''' number in Insert.
        ''' </summary>
        Private _CreatedBy As Integer?


        ''' <summary>
        ''' Represents column CreatedBy in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NULL ,
        ''' Data Type: int
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Insert and Update both send NULL for DateTime.MinValue, so it works as "no date" in
        ''' both. A row read back has Nothing here, not MinValue, because BuildList skips DBNull
        ''' columns.
        ''' </summary>
        Private _CreatedOn As DateTime?


        ''' <summary>
        ''' Represents column CreatedOn in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NULL ,
        ''' Data Type: datetime
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(value As DateTime?)
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same Integer.MinValue rule as CreatedBy.
        ''' </summary>
        Private _LastModifyBy As Integer?


        ''' <summary>
        ''' Represents column LastModifyBy in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NULL ,
        ''' Data Type: int
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Integer?
            Get
                Return _LastModifyBy
            End Get
            Set(value As Integer?)
                _LastModifyBy = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class or its data access code fills this field automatically, so a
        ''' caller must assign it before calling Update.
        ''' </summary>
        Private _LastModifiedOn As DateTime?


        ''' <summary>
        ''' Represents column LastModifiedOn in table g_City.
        ''' </summary>
        ''' <remarks>
        ''' Nullable : NULL ,
        ''' Data Type: datetime
        ''' </remarks>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                ' ToDataTable reads values through this getter and turns Nothing into DBNull. The
                ' column type is taken from the Nullable argument:
                ' "System.Nullable`1[System.DateTime]" is cut down to "System.DateTime".
                Return _LastModifiedOn
            End Get
            Set(value As DateTime?)
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
