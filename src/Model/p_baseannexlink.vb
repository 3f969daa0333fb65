' Holds one row of p_BaseAnnexLink: the link's own key and two references to p_BaseAnnex. The data
' access class fills it from query results, reads it when building insert, update and delete
' statements, and reflects over its properties for DataTable conversion. All three values are
' nullable, so "not set" can be told apart from a stored number.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model
    Public Class p_BaseAnnexLink

#Region " Class Member Declarations "
        ''' <summary>
        ''' Nullable backing fields let Update send only the columns whose property HasValue.
        ''' </summary>
        Private _BaseAnnexLinkId As System.Nullable(Of Int32)
        Private _BaseAnnexId As System.Nullable(Of Int32)
        Private _ChildBaseAnnexId As System.Nullable(Of Int32)

#End Region
#Region " Class Property Declarations "
        ''' <summary>
        ''' Identity primary key assigned by the server. Insert never sends it and returns the
        ''' generated value separately, so it is read rather than set before saving.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BaseAnnexLinkId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BaseAnnexLinkId() As System.Nullable(Of Int32)
            Get
                Return Me._BaseAnnexLinkId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                Me._BaseAnnexLinkId = value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to p_BaseAnnex.BaseAnnexId.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BaseAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BaseAnnexId", FkTableName:="p_BaseAnnex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BaseAnnexId() As System.Nullable(Of Int32)
            Get
                Return Me._BaseAnnexId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                Me._BaseAnnexId = value
            End Set
        End Property

        ''' <summary>
        ''' Also a foreign key to p_BaseAnnex.BaseAnnexId, so one link row relates two rows of the
        ''' same table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChildBaseAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BaseAnnexId", FkTableName:="p_BaseAnnex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ChildBaseAnnexId() As System.Nullable(Of Int32)
            Get
                Return Me._ChildBaseAnnexId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                Me._ChildBaseAnnexId = value
            End Set
        End Property


#End Region

#Region " Class Method Declarations "

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets all three fields directly, leaving any of them as Nothing where Nothing is passed.
        ''' </summary>
        Public Sub New(ByVal baseannexlinkid As System.Nullable(Of Int32), ByVal baseannexid As System.Nullable(Of Int32), ByVal childbaseannexid As System.Nullable(Of Int32))
            Me._BaseAnnexLinkId = baseannexlinkid
            Me._BaseAnnexId = baseannexid
            Me._ChildBaseAnnexId = childbaseannexid

        End Sub

#End Region


    End Class

End Namespace
