' Holds one row that pairs a UserId with a TransactionDescriptionId, plus a generated key and four
' audit fields, each kept in a nullable field behind an overridable property tagged with
' AdDbColumnInfo column metadata. Instances are filled either through the parameterless
' constructor and individual setters or all at once through the positional constructor. Getters
' return exactly what was last stored; no member checks values against the declared column rules.
#Region " Namespace(s) "

Imports System
Imports System.Data
Imports Microsoft.VisualBasic

#End Region

Namespace Model

    ''' <summary>
    ''' Overridable properties let a derived type wrap access to any column while the private fields
    ''' stay the only storage.
    ''' </summary>
    Public Class b_UserTransactionDescriptionMapping
        Inherits AdEntity

#Region " Variable(s) "

        ''' <summary>
        ''' Nullable(Of Integer) lets the key stay Nothing on an instance that has not yet been
        ''' given one, which is distinct from a key of zero.
        ''' </summary>
        Private _UserTransDescId As Nullable(Of Integer)
        Private _UserId As Nullable(Of Integer)
        ''' <summary>
        ''' No metadata in this class sets IsUnique, so it declares no uniqueness for a given UserId
        ''' and TransactionDescriptionId pair; two instances holding the same pair are not told
        ''' apart here.
        ''' </summary>
        Private _TransactionDescriptionId As Nullable(Of Integer)
        ''' <summary>
        ''' The audit fields are plain storage: no member stamps them automatically, so callers
        ''' supply both the user ids and the timestamps.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)

#End Region

#Region " Constructor(s) "

        ''' <summary>
        ''' Leaves every field Nothing; UserId and TransactionDescriptionId are declared AllowDbNull
        ''' False, so both need values before the object describes a complete row.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Copies each argument straight into its field, and Visual Basic calls the parameterless
        ''' base constructor implicitly. Five of the seven parameters are Nullable(Of Integer), so
        ''' an argument in the wrong slot compiles: New(Nothing, 3, 9, ...) stores 3 as UserId and 9
        ''' as TransactionDescriptionId, and swapping them would go unnoticed.
        ''' </summary>
        Public Sub New(ByVal usertransdescid As Nullable(Of Integer), ByVal userid As Nullable(Of Integer), ByVal transactiondescriptionid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            _UserTransDescId = usertransdescid
            _UserId = userid
            _TransactionDescriptionId = transactiondescriptionid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Property(s) "

        ''' <summary>
        ''' Declared the primary key, an identity and auto-increment column, and read-only in the
        ''' metadata, though the public setter still stores any value passed, including Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="UserTransDescId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
            Public Overridable Property UserTransDescId() As Nullable(Of Integer)
            Get
                Return _UserTransDescId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _UserTransDescId = Value
            End Set
        End Property
        ''' <summary>
        ''' Declared non-null in the metadata while the property type admits Nothing; the setter
        ''' stores Nothing unchanged.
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
        ''' AllowDbNull is False and IsForeignKey is False with no FkTableName, so the metadata
        ''' neither allows an empty value nor names a table that this id must match.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
            Public Overridable Property TransactionDescriptionId() As Nullable(Of Integer)
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _TransactionDescriptionId = Value
            End Set
        End Property
        ''' <summary>
        ''' A nullable Integer column, so Nothing here is consistent with its metadata, unlike the
        ''' three id columns above.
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
        ''' Uses the SQL Server datetime mapping (SqlDateTime, precision 23, scale 3), which stores
        ''' milliseconds in steps of about 3.33 ms and has no room for Date.MinValue; the value is
        ''' kept here unrounded.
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
        ''' <summary>
        ''' Same nullable Integer shape as CreatedBy, with no foreign key recorded in its metadata.
        ''' </summary>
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
        ''' A nullable datetime with the same mapping as CreatedOn; changing other properties leaves
        ''' it untouched, so it reflects only the caller's last assignment.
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
