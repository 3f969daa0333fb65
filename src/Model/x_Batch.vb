' Holds one batch record as seven nullable values, one field per database column, each exposed
' through a property that carries column metadata in an AdDbColumnInfo attribute. Callers either
' build an empty instance and assign properties one by one, or pass all seven values to the full
' constructor. The attribute arguments record the column name, DbType, SQL type name, size,
' nullability and key and identity flags. Nothing in the class reads those attributes or checks a
' value against them; the getters and setters only store and return the backing fields.
Imports System
Imports System.Data.SqlTypes
Imports System.Data.Common

Namespace Model
    ''' <summary>
    ''' The class keeps no state beyond the seven backing fields, and no member checks or changes a
    ''' value on the way in or out.
    ''' </summary>
    Public Class x_Batch
        ''' <summary>
        ''' Every field is Nullable, so a value that has never been set reads back as Nothing rather
        ''' than zero or DateTime.MinValue.
        ''' </summary>
        Private _BatchId As System.Nullable(Of Integer)
        Private _BatchNumber As System.Nullable(Of Integer)
        Private _TransactionDate As System.Nullable(Of DateTime)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Leaves all seven fields as Nothing, so the caller must assign each column it needs
        ''' through the properties.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The parameters come in the same order as the fields, so positional callers must keep
        ''' that order; each argument is stored unchanged, Nothing included.
        ''' </summary>
        Public Sub New(ByVal batchid As System.Nullable(Of Integer), ByVal batchnumber As System.Nullable(Of Integer), ByVal transactiondate As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            _BatchId = batchid
            _BatchNumber = batchnumber
            _TransactionDate = transactiondate
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
        ''' <summary>
        ''' The attribute flags BatchId as primary key, identity, auto-increment and read-only, but
        ''' the property still has a public setter, so this class does not stop a caller from
        ''' assigning it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BatchId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BatchId() As System.Nullable(Of Integer)
            Get
                Return _BatchId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _BatchId = value
            End Set
        End Property
        ''' <summary>
        ''' The attribute records this column with AllowDbNull False. The Nullable property can
        ''' still hold Nothing, so a newly constructed instance carries no batch number until one is
        ''' assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BatchNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BatchNumber() As System.Nullable(Of Integer)
            Get
                Return _BatchNumber
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _BatchNumber = value
            End Set
        End Property
        ''' <summary>
        ''' This is a datetime column with AllowDbNull False, like BatchNumber. Setting the property
        ''' to Nothing is still accepted here, because the class runs no check against the
        ''' attribute.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _TransactionDate = value
            End Set
        End Property
        ''' <summary>
        ''' This is the first of four columns marked AllowDbNull True, so Nothing here matches the
        ''' column's declared nullability.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property
        ''' <summary>
        ''' The metadata gives an 8-byte datetime column with precision 23 and scale 3, the same as
        ''' TransactionDate and LastModifiedOn.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
        ''' <summary>
        ''' This is an int column, nullable like CreatedBy. Because the property is Overridable, a
        ''' derived class can replace both the getter and the setter.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property
        ''' <summary>
        ''' The last mapped column is nullable datetime, and its attribute arguments match CreatedOn
        ''' except for ColumnName.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                ' The setter assigns the value directly, so setting this property has no effect on
                ' any other field.
                _LastModifiedOn = value
            End Set
        End Property
    End Class
End Namespace
