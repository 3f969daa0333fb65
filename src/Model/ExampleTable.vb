Imports System

Namespace Model

''' <summary>
''' There are no comments for ExampleTable in the schema.
''' </summary>
Public Class ExampleTable
    ''' <summary>
    ''' Nullable so an unset key can be told apart from 0. Insert sends an unset key as NULL, and
    ''' BuildList leaves it unset when the column is DBNull.
    ''' </summary>
    Private _PriKey As Int32?
    ''' <summary>
    ''' Filled by BuildList from the timestamp column. Insert and Update never send it, so setting
    ''' it affects only the object and what ToDataTable copies.
    ''' </summary>
    Private _timestamp As Byte()
    
    ''' <summary>
    ''' Leaves both fields Nothing. BuildList and ToListOfObjects start from this state and then set
    ''' properties column by column.
    ''' </summary>
    Public Sub New()
    
    End Sub
    
    Public Sub New( _
                ByVal prikey As Int32?, _
                ByVal timestamp As Byte())
                
        ' The arguments are stored as given. The array reference is kept, not copied, so later
        ' changes to the caller's array show up through the timestamp property.
        Me._PriKey = prikey
        Me._timestamp = timestamp
    End Sub
    
    ''' <summary>
    ''' Column : PriKey | SqlType : int
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PriKey", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PriKey() As Int32?
        Get
            Return Me._PriKey
        End Get
        Set(ByVal value As Int32?)
            Me._PriKey = value
        End Set
    End Property
    
    ''' <summary>
    ''' Column : timestamp | SqlType : timestamp
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Binary, ColumnDescription:="", ColumnName:="timestamp", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=True, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Byte()), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBinary), CoreDbType:="timestamp")> _
    Public Overridable Property timestamp() As Byte()
        Get
            Return Me._timestamp
        End Get
        Set(ByVal value As Byte())
            Me._timestamp = value
        End Set
    End Property
End Class
End Namespace
