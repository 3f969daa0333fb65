#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Practices.AdCommon

#End Region

Namespace Model

    ''' <summary>
    ''' Plain data object for one re_User row. Its property names match the column names that
    ''' re_UserDalc reads and writes, by name in BuildList and through reflection in ToListOfObjects
    ''' and ToDataTable, so renaming a property breaks those mappings.
    ''' </summary>
    Public Class re_User


#Region "Constructors"

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Sets every field directly with no checks; pass Nothing for UserId when the row does not
        ''' exist yet.
        ''' </summary>
        Public Sub New(ByVal userid As System.Nullable(Of Int32), ByVal username As String, ByVal loginid As String, ByVal password As String, ByVal isactive As System.Nullable(Of Boolean))
            _UserId = userid
            _UserName = username
            _LoginId = loginid
            _Password = password
            _IsActive = isactive

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Stays Nothing until a row is read into it. Insert does not set it; the new key comes
        ''' back through Insert's ByRef UserId argument instead.
        ''' </summary>
        Private _UserId As System.Nullable(Of Int32)
        ''' <summary>
        ''' The metadata marks UserId as an identity, read-only primary key. This matches Insert,
        ''' which never sends it and reads the new value from scope_identity().
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="UserId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property UserId() As System.Nullable(Of Int32)
            Get
                Return _UserId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _UserId = value
            End Set
        End Property


        ''' <summary>
        ''' Nothing here is sent as NULL by Insert and means "leave unchanged" in Update; the same
        ''' holds for LoginId and Password.
        ''' </summary>
        Private _UserName As String
        ''' <summary>
        ''' The metadata gives a column size of 200; this class does not trim or check longer
        ''' values.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="UserName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property UserName() As String
            Get
                Return _UserName
            End Get
            Set(ByVal value As String)
                _UserName = value
            End Set
        End Property


        Private _LoginId As String
        ''' <summary>
        ''' LoginId and Password are both declared with size 50 and AllowDbNull False in their
        ''' metadata.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="LoginId", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property LoginId() As String
            Get
                Return _LoginId
            End Get
            Set(ByVal value As String)
                _LoginId = value
            End Set
        End Property


        Private _Password As String
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Password", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Password() As String
            Get
                Return _Password
            End Get
            Set(ByVal value As String)
                _Password = value
            End Set
        End Property


        ''' <summary>
        ''' Nullable so that "not set" stays distinct from False; Update writes IsActive only when
        ''' it has a value.
        ''' </summary>
        Private _IsActive As System.Nullable(Of Boolean)
        ''' <summary>
        ''' Unlike the other columns here, this metadata allows NULL and records a default value of
        ''' 1.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=1, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return _IsActive
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                _IsActive = value
            End Set
        End Property

#End Region


    End Class

End Namespace
