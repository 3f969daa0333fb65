' Holds one detail row of a cashier scroll: a quantity for a given denomination within a scroll,
' plus who created and last changed the row and when. Data enters through the full constructor or
' the property setters and leaves through the getters, with nothing validated or computed on the
' way. Each property carries an AdDbColumnInfo attribute giving its column name, database type,
' nullability and key or foreign-key role, so code that reads these attributes can map the object
' to its table. The class adds no logic of its own on top of AdEntity.
Namespace Model
    Public Class x_CashierScrollDetail
        Inherits AdEntity


#Region " Private Data Members "

        ''' <summary>
        ''' Every field is nullable, so Nothing stands for a value that has not been set. This holds
        ''' even where the attribute says AllowDbNull is False, as for the key, the two foreign keys
        ''' and the quantity.
        ''' </summary>
        Private _CashierScrollDetailId As Int32?
        Private _CashierScrollId As Int32?
        Private _DenominationId As Int32?
        Private _Quantity As Int32?
        ''' <summary>
        ''' The four audit fields are the only ones whose columns allow database nulls.
        ''' </summary>
        Private _CreatedBy As Int32?
        Private _CreatedOn As DateTime?
        Private _LastModifiedBy As Int32?
        Private _LastModifiedOn As DateTime?

#End Region


        ''' <summary>
        ''' Leaves every field Nothing, so callers fill the object through the setters.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Copies each argument into its field in parameter order, with no checks, so Nothing or
        ''' negative quantities pass through unchanged. Callers passing values by position must keep
        ''' the eight arguments in this order.
        ''' </summary>
        Public Sub New(ByVal cashierscrolldetailid As Int32?, ByVal cashierscrollid As Int32?, ByVal denominationid As Int32?, ByVal quantity As Int32?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
            _CashierScrollDetailId = cashierscrolldetailid
            _CashierScrollId = cashierscrollid
            _DenominationId = denominationid
            _Quantity = quantity
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#Region " Public Properties "

        ''' <summary>
        ''' The attribute marks this as identity, auto-increment, primary key and read-only, so the
        ''' database assigns its value. The setter below still accepts any value, because the
        ''' read-only marking lives only in the attribute.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierScrollDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
         IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierScrollDetailId() As Int32?
            Get
                Return _CashierScrollDetailId
            End Get
            Set(ByVal value As Int32?)
                _CashierScrollDetailId = value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to the CashierScrollId column of x_CashierScroll, tying this row to its
        ''' parent scroll. Because IsUnique is False, many detail rows can share one value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CashierScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CashierScrollId", FkTableName:="x_CashierScroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierScrollId() As Int32?
            Get
                Return _CashierScrollId
            End Get
            Set(ByVal value As Int32?)
                _CashierScrollId = value
            End Set
        End Property

        ''' <summary>
        ''' Foreign key to the DenominationId column of x_Denomination, naming which denomination
        ''' the quantity counts.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationId", FkTableName:="x_Denomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DenominationId() As Int32?
            Get
                Return _DenominationId
            End Get
            Set(ByVal value As Int32?)
                _DenominationId = value
            End Set
        End Property

        ''' <summary>
        ''' A plain integer count with no range check. ColumnOrdinal is 0 here as on every property
        ''' in this class, so the ordinal cannot tell the columns apart.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Quantity() As Int32?
            Get
                Return _Quantity
            End Get
            Set(ByVal value As Int32?)
                _Quantity = value
            End Set
        End Property

        ''' <summary>
        ''' Stored in an int column that allows nulls, so leaving it Nothing is valid for the
        ''' database.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Int32?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Int32?)
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to a datetime column with precision 23, scale 3 and provider type SqlDateTime.
        ''' Nothing in this class fills it in automatically, so the creation time is only what a
        ''' caller supplies.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As DateTime?)
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Like CreatedBy, this is a nullable int audit column. Nothing in this class updates it
        ''' when other properties change.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Int32?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Int32?)
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable datetime audit column with the same metadata as CreatedOn. It changes only when
        ''' a caller assigns it, not when other setters run.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As DateTime?)
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class
End Namespace
