' Holds one row of the x_CashierScroll table as nine nullable values, each exposed through an
' Overridable property that carries an AdDbColumnInfo attribute. The attribute records the column
' name, DbType, size, nullability, key and identity flags. Values enter either through the full
' constructor or through the property setters. Neither path validates anything, and no other state
' is shared. System.Data.SqlTypes is imported only so the attributes can name SqlInt32 and
' SqlDateTime as the provider-specific types.
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Inheriting AdEntity adds this type to that base's family. Every member declared here is
    ''' plain storage with no side effects.
    ''' </summary>
    Public Class x_CashierScroll
        Inherits AdEntity
#Region "Member Variables"
        ''' <summary>
        ''' This field backs the identity primary key. It stays Nothing on an instance built with
        ''' the parameterless constructor until something assigns it.
        ''' </summary>
        Private _CashierScrollId As Nullable(Of Integer)
        ''' <summary>
        ''' Four of the nine columns, this one included, are typed Nullable. Their attributes still
        ''' declare AllowDbNull False, so an in-memory Nothing is possible even though the column
        ''' metadata says the value is required.
        ''' </summary>
        Private _OrgElementId As Nullable(Of Integer)
        Private _CashierId As Nullable(Of Integer)
        Private _TransactionNumber As Nullable(Of Integer)
        ''' <summary>
        ''' Nullable(Of Date) keeps "no date" distinct from Date.MinValue. Otherwise an unset date
        ''' would read as a real value.
        ''' </summary>
        Private _TransactionDate As Nullable(Of Date)
        ''' <summary>
        ''' The four audit fields from here down are the only ones whose attributes set AllowDbNull
        ''' True.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)
#End Region

#Region "Constructors"
        ''' <summary>
        ''' All nine fields keep their default of Nothing. Only the AdEntity base constructor runs.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The arguments are positional, and five of them share the type Nullable(Of Integer).
        ''' Swapping cashierid and orgelementid, for example, compiles silently and stores each
        ''' value in the wrong field. Keep the call order identical to this signature.
        ''' </summary>
        Public Sub New(ByVal cashierscrollid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal cashierid As Nullable(Of Integer), ByVal transactionnumber As Nullable(Of Integer), ByVal transactiondate As Nullable(Of Date), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            MyBase.New()
            _CashierScrollId = cashierscrollid
            _OrgElementId = orgelementid
            _CashierId = cashierid
            _TransactionNumber = transactionnumber
            _TransactionDate = transactiondate
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Public properties"
        ''' <summary>
        ''' This is the only property flagged IsPrimaryKey, IsIdentity, IsAutoIncrement and
        ''' IsReadOnly. ColumnOrdinal is 0 here and on every other property, so the attributes can
        ''' be told apart only by ColumnName.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property CashierScrollId() As Nullable(Of Integer)
            Get
                ' Nullable(Of Integer) is a value type, so the caller receives a copy. Changing
                ' the returned value never alters the stored field.
                Dim ret As Nullable(Of Integer) = Me._CashierScrollId
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' The setter accepts any value, including Nothing, even though the attribute marks
                ' the column read-only. The read-only flag has no effect inside this class.
                Me._CashierScrollId = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull is False, but the property type still admits Nothing. Callers must supply a
        ''' value before handing the entity on if the column must be filled.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property OrgElementId() As Nullable(Of Integer)
            Get
                Dim ret As Nullable(Of Integer) = Me._OrgElementId
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._OrgElementId = value
            End Set
        End Property

        ''' <summary>
        ''' This has the same shape as OrgElementId: an int column of size 4, not nullable in the
        ''' metadata, and not marked as a foreign key.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property CashierId() As Nullable(Of Integer)
            Get
                Dim ret As Nullable(Of Integer) = Me._CashierId
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CashierId = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class assigns or increments this value. Whatever number the caller sets
        ''' is stored unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransactionNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property TransactionNumber() As Nullable(Of Integer)
            Get
                Dim ret As Nullable(Of Integer) = Me._TransactionNumber
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._TransactionNumber = value
            End Set
        End Property

        ''' <summary>
        ''' DateTime metadata with size 8, precision 23 and scale 3 describes a datetime column.
        ''' SqlDateTime covers a narrower range than .NET Date, and no range check happens here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property TransactionDate() As Nullable(Of Date)
            Get
                Dim ret As Nullable(Of Date) = Me._TransactionDate
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._TransactionDate = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and CreatedOn are set only by callers. Nothing in the class stamps them when
        ''' an instance is created.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Dim ret As Nullable(Of Integer) = Me._CreatedBy
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This date is stored exactly as given. No time zone conversion or rounding to the
        ''' datetime column's precision happens in this class.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Dim ret As Nullable(Of Date) = Me._CreatedOn
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this does not touch LastModifiedOn. Code that records a modification must assign
        ''' both properties itself.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Dim ret As Nullable(Of Integer) = Me._LastModifiedBy
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last audit column and, like the other three, it is marked nullable. An
        ''' entity that has never been modified can therefore keep Nothing here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Dim ret As Nullable(Of Date) = Me._LastModifiedOn
                Return ret
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' This plain assignment means that setting this property is the only way the
                ' modification time changes.
                Me._LastModifiedOn = value
            End Set
        End Property
#End Region

    End Class
End Namespace
