' Holds one row of a user's transaction description log as seven nullable fields, each exposed
' through an overridable property that carries column metadata in an AdDbColumnInfo attribute. A
' caller either creates an empty instance and sets properties one by one, or passes every value
' positionally to the full constructor. No getter or setter validates or converts anything, so
' nothing in this class enforces the nullability, identity or read-only rules that the metadata
' declares.
#Region " Namespace(s) "

Imports System
Imports System.Data
Imports Microsoft.VisualBasic

#End Region

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived type can intercept reads and writes of any
    ''' column without touching the private backing fields.
    ''' </summary>
    Public Class b_UserTransactionDescLog
        Inherits AdEntity

#Region " Variable(s) "

        ''' <summary>
        ''' Every backing field is Nullable, so on a fresh instance all seven have HasValue False,
        ''' which keeps an unset value distinct from zero or Date.MinValue.
        ''' </summary>
        Private _UserTransactionDescLogId As Nullable(Of Integer)
        Private _UserId As Nullable(Of Integer)
        Private _ValidUpto As Nullable(Of Date)
        ''' <summary>
        ''' The four audit fields follow the same pattern as the data fields; nothing here fills
        ''' them from the current user or the clock, so they hold only what a caller assigns.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)

#End Region

#Region " Constructor(s) "

        ''' <summary>
        ''' Leaves all seven fields as Nothing; the metadata marks UserId and ValidUpto as not
        ''' allowing database nulls, so both need values before the object stands for a complete
        ''' row.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Assigns arguments by position with no checks, and Visual Basic inserts the parameterless
        ''' base constructor call implicitly. Four parameters are Nullable(Of Integer) and three are
        ''' Nullable(Of Date), so swapped arguments still compile: New(Nothing, 7, ...) leaves the
        ''' key Nothing and stores 7 in UserId.
        ''' </summary>
        Public Sub New(ByVal usertransactiondesclogid As Nullable(Of Integer), ByVal userid As Nullable(Of Integer), ByVal validupto As Nullable(Of Date), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            _UserTransactionDescLogId = usertransactiondesclogid
            _UserId = userid
            _ValidUpto = validupto
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Property(s) "

        ''' <summary>
        ''' The metadata marks this column as primary key, identity, auto-increment and read-only,
        ''' but the setter still accepts any value, including Nothing, and never consults those
        ''' flags.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="UserTransactionDescLogId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
            Public Overridable Property UserTransactionDescLogId() As Nullable(Of Integer)
            Get
                Return _UserTransactionDescLogId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _UserTransactionDescLogId = Value
            End Set
        End Property
        ''' <summary>
        ''' AllowDbNull is False here, yet the property type still admits Nothing and the setter
        ''' stores it unchanged; IsForeignKey is False with no FkTableName, so the metadata ties
        ''' this id to no other table.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="UserId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
            Public Overridable Property UserId() As Nullable(Of Integer)
            Get
                Return _UserId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _UserId = Value
            End Set
        End Property
        ''' <summary>
        ''' DateTime with a SqlDateTime provider type, precision 23 and scale 3, matches the SQL
        ''' Server datetime type, which rounds milliseconds to steps of about 3.33 ms and cannot
        ''' hold Date.MinValue; this column disallows nulls.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ValidUpto", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
            Public Overridable Property ValidUpto() As Nullable(Of Date)
            Get
                Return _ValidUpto
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _ValidUpto = Value
            End Set
        End Property
        ''' <summary>
        ''' Unlike UserId, this Integer column allows database nulls, so leaving it Nothing agrees
        ''' with its metadata.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
            Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' Same datetime metadata as ValidUpto but nullable; the getter returns the stored value as
        ''' given, without rounding to the column's precision.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
            Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
            Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' Like CreatedOn, nothing in the class refreshes this when other properties change, so it
        ''' keeps whatever value the caller last set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
            Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property
#End Region

    End Class
End Namespace
