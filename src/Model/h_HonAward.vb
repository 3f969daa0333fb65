Imports System
Imports System.Data

Namespace Model
''' <summary>
''' The object model class which maps to the table [h_HonAward] 
''' </summary>
Public Class h_HonAward
#Region "Contructor(s)"

    Public Sub New()
    End Sub

    Public Sub New(
        ByVal honawardid As Int32?, _
        ByVal honawarddesc As String, _
        ByVal createdby As Int32?, _
        ByVal createdon As DateTime?, _
        ByVal lastmodifiedby As Int32?, _
        ByVal lastmodifiedon As DateTime?)

        _HonAwardId = honawardid
        _HonAwardDesc = honawarddesc
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region
    
#Region "Property Members"

    ''' <summary>
    ''' Field mapping to column [HonAwardId] in table [h_HonAward]
    ''' </summary>
    ''' <remarks>
    ''' Non-Nullable Database Type : Int  
    '''  Column Size           : 
    '''  Column Attributes      : IDENTITY NOT NULL
    ''' </remarks>

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="HonAwardId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property HonAwardId() As Int32?
        Get
            Return Me._HonAwardId
        End Get
        Set(ByVal value As Int32?)
            Me._HonAwardId = value
        End Set
    End Property
    Private _HonAwardId As Int32?

    ''' <summary>
    ''' Field mapping to column [HonAwardDesc] in table [h_HonAward]
    ''' </summary>
    ''' <remarks>
    ''' Non-Nullable Database Type : VarChar  
    '''  Column Size           : 255
    '''  Column Attributes      : NOT NULL
    ''' </remarks>

    <AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="HonAwardDesc", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property HonAwardDesc() As [String]
        Get
            Return Me._HonAwardDesc
        End Get
        Set(ByVal value As [String])
            Me._HonAwardDesc = value
        End Set
    End Property
    Private _HonAwardDesc As [String]

    ''' <summary>
    ''' Field mapping to column [CreatedBy] in table [h_HonAward]
    ''' </summary>
    ''' <remarks>
    ''' Nullable Database Type for  : Int 
    '''  Column Size           : 
    '''  Column Attributes      : NULL
    ''' </remarks>

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Int32?)
            Me._CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Int32?

    ''' <summary>
    ''' Field mapping to column [CreatedOn] in table [h_HonAward]
    ''' </summary>
    ''' <remarks>
    ''' Nullable Database Type for  : DateTime 
    '''  Column Size           : 
    '''  Column Attributes      : NULL
    ''' </remarks>

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As DateTime?

    ''' <summary>
    ''' Field mapping to column [LastModifiedBy] in table [h_HonAward]
    ''' </summary>
    ''' <remarks>
    ''' Nullable Database Type for  : Int 
    '''  Column Size           : 
    '''  Column Attributes      : NULL
    ''' </remarks>

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Int32?)
            Me._LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Int32?

    ''' <summary>
    ''' Field mapping to column [LastModifiedOn] in table [h_HonAward]
    ''' </summary>
    ''' <remarks>
    ''' Nullable Database Type for  : DateTime 
    '''  Column Size           : 
    '''  Column Attributes      : NULL
    ''' </remarks>

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As DateTime?

#End Region

End Class
End Namespace
