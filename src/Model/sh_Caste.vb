Imports System.Data.Common
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace Model
''' <summary>
''' Plain data holder for one sh_Caste row. Every property stays Nothing until set, and
''' sh_CasteDalc.Update relies on that to skip columns.
''' </summary>
Public Class sh_Caste

    Public Sub New()

    End Sub 'New

    ''' <summary>
    ''' Assigns the backing fields directly, so an overridden property setter in a derived class
    ''' does not run here.
    ''' </summary>
    Public Sub New( _
                    ByVal casteid As System.Nullable(Of Int32), _
                        ByVal castecode As System.String, _
                        ByVal castename As System.String, _
                        ByVal categoryid As System.Nullable(Of Int32) _
                        )

        Me._CasteId = casteid
        Me._CasteCode = castecode
        Me._CasteName = castename
        Me._CategoryId = categoryid

    End Sub 'New
    ''' <summary>
    ''' Being nullable lets a key that has not been assigned yet, as on an object about to be
    ''' inserted, be told apart from a real value such as 0.
    ''' </summary>
    Private _CasteId As System.Nullable(Of Int32)
    Private _CasteCode As System.String
    Private _CasteName As System.String
    Private _CategoryId As System.Nullable(Of Int32)


    ''' <summary>
    ''' The attribute records CasteId as an identity, auto-increment, read-only primary key. Insert
    ''' never sends it and reads the generated value back instead. Update and Delete use it to find
    ''' the row when no criteria is given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CasteId", _
    ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
     IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
     IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property CasteId() As System.Nullable(Of Int32)
        Get
            Return Me._CasteId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CasteId = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute records a varchar column of size 50. The data-access code passes the string
    ''' unchanged as DbType.String.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="CasteCode", _
    ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
     IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
     IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
     Public Overridable Property CasteCode() As System.String
        Get
            Return Me._CasteCode
        End Get
        Set(ByVal value As System.String)
            Me._CasteCode = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute records a varchar column of size 100. Nothing here makes Update skip the
    ''' column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="CasteName", _
    ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
     IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
     IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
     Public Overridable Property CasteName() As System.String
        Get
            Return Me._CasteName
        End Get
        Set(ByVal value As System.String)
            Me._CasteName = value
        End Set
    End Property


    ''' <summary>
    ''' Int32.MinValue here makes Update write NULL to the column, while Nothing makes Update leave
    ''' it alone. Insert sends DBNull when this is Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CategoryId", _
    ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
     IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
     IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
     IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
     NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
     Public Overridable Property CategoryId() As System.Nullable(Of Int32)
        Get
            Return Me._CategoryId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CategoryId = value
        End Set
    End Property


End Class 'sh_Caste
End Namespace
