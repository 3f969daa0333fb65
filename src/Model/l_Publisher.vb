Imports System.Data.SqlTypes

Namespace Model

''' <summary>
''' In-memory form of one l_Publisher row. Every value is nullable, so "not set" can be told apart
''' from a real value; l_PublisherDalc.Update relies on this to leave unset columns untouched.
''' </summary>
Public Class l_Publisher
    
    ''' <summary>
    ''' Backing fields for the six columns; each is written only through its property or the full
    ''' constructor.
    ''' </summary>
    Private _PublisherID As Nullable(Of Decimal)    
    Private _PublisherName As String    
    Private _CreatedBy As Nullable(Of Int32)    
    Private _CreatedOn As Nullable(Of DateTime)    
    Private _LastModifyBy As Nullable(Of Int32)    
    Private _LastModifiedOn As Nullable(Of DateTime)
    

    ''' <summary>
    ''' Leaves every property Nothing, which is the state BuildList starts from before filling
    ''' non-NULL columns.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Sets all six values at once, in the table's column order.
    ''' </summary>
    Public Sub New(ByVal publisherid As Nullable(Of Decimal),ByVal publishername As String,ByVal createdby As Nullable(Of Int32),ByVal createdon As Nullable(Of DateTime),ByVal lastmodifyby As Nullable(Of Int32),ByVal lastmodifiedon As Nullable(Of DateTime))
        _PublisherID = publisherid
        _PublisherName = publishername
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub
    
''' <summary>
''' PublisherID is a database-generated identity key. The Insert methods in l_PublisherDalc never
''' send it and return the new value separately, while Update and Delete use it to match the row
''' when no criteria is given.
''' </summary>
<AdDbColumnInfo(ColumnName:="PublisherID",DbType:=DbType.Decimal,ColumnSize:=17,NumericPrecision:=18,NumericScale:=0,IsPrimaryKey:=True,AllowDbNull:=False,IsAutoIncrement:=True,IsIdentity:=True,DataType:=GetType(Decimal),ProviderSpecificDataType:=GetType(SqlDecimal),CoreDbType:="numeric",IsReadOnly:=True,ColumnDescription:="",ColumnOrdinal:=0,IsUnique:=False,IsKey:=False,DataTypeName:=Nothing,HasDefaultValue:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing)>  _
    Public Overridable Property PublisherID() As Nullable(Of Decimal)
        Get
            Return _PublisherID
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _PublisherID = value
        End Set
    End Property
    
''' <summary>
''' PublisherName is described as a non-null varchar(100) column. When it is Nothing, Insert sends
''' NULL and Update leaves the column unchanged.
''' </summary>
<AdDbColumnInfo(ColumnName:="PublisherName",DbType:=DbType.String,ColumnSize:=100,NumericPrecision:=255,NumericScale:=255,IsPrimaryKey:=False,AllowDbNull:=False,IsAutoIncrement:=False,IsIdentity:=False,DataType:=GetType(String),ProviderSpecificDataType:=GetType(SqlString),CoreDbType:="varchar",IsReadOnly:=False,ColumnDescription:="",ColumnOrdinal:=0,IsUnique:=False,IsKey:=False,DataTypeName:=Nothing,HasDefaultValue:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing)>  _
    Public Overridable Property PublisherName() As String
        Get
            Return _PublisherName
        End Get
        Set(ByVal value As String)
            _PublisherName = value
        End Set
    End Property
    
''' <summary>
''' Setting CreatedBy to Int32.MinValue makes l_PublisherDalc.Update write NULL, while Nothing
''' leaves the column unchanged.
''' </summary>
<AdDbColumnInfo(ColumnName:="CreatedBy",DbType:=DbType.Int32,ColumnSize:=4,NumericPrecision:=10,NumericScale:=255,IsPrimaryKey:=False,AllowDbNull:=True,IsAutoIncrement:=False,IsIdentity:=False,DataType:=GetType(Int32),ProviderSpecificDataType:=GetType(SqlInt32),CoreDbType:="int",IsReadOnly:=False,ColumnDescription:="",ColumnOrdinal:=0,IsUnique:=False,IsKey:=False,DataTypeName:=Nothing,HasDefaultValue:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing)>  _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    
''' <summary>
''' CreatedOn is treated differently by Insert and Update. With DateTime.MinValue, Insert stores
''' NULL and Update writes NULL, while Nothing makes Update skip the column.
''' </summary>
<AdDbColumnInfo(ColumnName:="CreatedOn",DbType:=DbType.DateTime,ColumnSize:=8,NumericPrecision:=23,NumericScale:=3,IsPrimaryKey:=False,AllowDbNull:=True,IsAutoIncrement:=False,IsIdentity:=False,DataType:=GetType(DateTime),ProviderSpecificDataType:=GetType(SqlDateTime),CoreDbType:="datetime",IsReadOnly:=False,ColumnDescription:="",ColumnOrdinal:=0,IsUnique:=False,IsKey:=False,DataTypeName:=Nothing,HasDefaultValue:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing)>  _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    
''' <summary>
''' LastModifyBy follows the same rules as CreatedBy: Int32.MinValue is written as NULL by Update,
''' and Nothing is skipped.
''' </summary>
<AdDbColumnInfo(ColumnName:="LastModifyBy",DbType:=DbType.Int32,ColumnSize:=4,NumericPrecision:=10,NumericScale:=255,IsPrimaryKey:=False,AllowDbNull:=True,IsAutoIncrement:=False,IsIdentity:=False,DataType:=GetType(Int32),ProviderSpecificDataType:=GetType(SqlInt32),CoreDbType:="int",IsReadOnly:=False,ColumnDescription:="",ColumnOrdinal:=0,IsUnique:=False,IsKey:=False,DataTypeName:=Nothing,HasDefaultValue:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing)>  _
    Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifyBy = value
        End Set
    End Property
    
''' <summary>
''' LastModifiedOn follows the same rules as CreatedOn: DateTime.MinValue becomes NULL on insert and
''' update, and Nothing is skipped by Update.
''' </summary>
<AdDbColumnInfo(ColumnName:="LastModifiedOn",DbType:=DbType.DateTime,ColumnSize:=8,NumericPrecision:=23,NumericScale:=3,IsPrimaryKey:=False,AllowDbNull:=True,IsAutoIncrement:=False,IsIdentity:=False,DataType:=GetType(DateTime),ProviderSpecificDataType:=GetType(SqlDateTime),CoreDbType:="datetime",IsReadOnly:=False,ColumnDescription:="",ColumnOrdinal:=0,IsUnique:=False,IsKey:=False,DataTypeName:=Nothing,HasDefaultValue:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing)>  _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    

End Class

End Namespace
