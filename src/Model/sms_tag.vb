Imports System
Imports System.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Namespace Model

''' <summary>
''' Holds one tag and its description. Each is an overridable property over a private field, and
''' attributes carry the column metadata for each.
''' </summary>
Public Class sms_tag

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New _
        ( _
            ByVal tag As String, _
            ByVal description As String _
        )
        MyBase.New()

        ' The fields are assigned directly, so logic in an overriding property setter does not run
        ' during construction.
        _Tag = tag
        _Description = description

    End Sub

#End Region

#Region "Properties"

    Private _Tag As String
    Private _Description As String


    ''' <summary>
    ''' The metadata describes a fixed-width char column of size 4 that does not allow NULL. The
    ''' property itself checks neither length nor Nothing, so those limits take effect only where
    ''' the metadata is used.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=DbType.String, ColumnDescription:="", ColumnName:="Tag", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char" _
     )> _
    Public Overridable Property Tag() As String
        Get
            Return _Tag
        End Get
        Set(ByVal value As String)
            _Tag = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata describes a nullable varchar column of up to 100 characters, so Description may
    ''' be left as Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, _
        ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
        IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar" _
     )> _
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

#End Region

End Class
End Namespace
