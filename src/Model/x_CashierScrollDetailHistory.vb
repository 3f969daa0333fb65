' Holds one row of a cash-count detail history table: each property wraps a private nullable field
' and carries an attribute that records the matching database column's name, SQL type, size,
' nullability and key or foreign-key role. An instance is filled either property by property after
' the empty constructor or all at once through the eight-argument constructor, and neither path
' validates anything. Instances share no state and need no call order. All properties are
' Overridable, so a subclass can intercept any get or set.
Namespace Model
Public Class x_CashierScrollDetailHistory


    ''' <summary>
    ''' Backing field for the row's own key; it stays Nothing until something assigns it.
    ''' </summary>
    Dim _CashierScrollDetailHistoryId As System.Nullable(Of Integer)

    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment and read-only, so the database
    ''' supplies its value. It is the only property flagged IsPrimaryKey, and IsKey is False on
    ''' every property here, so the key is found through IsPrimaryKey alone.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashierScrollDetailHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=false, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CashierScrollDetailHistoryId() As System.Nullable(Of Integer)
        Get
            Return _CashierScrollDetailHistoryId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CashierScrollDetailHistoryId = value
        End Set
    End Property


    ''' <summary>
    ''' Links this detail row to its parent history record; Nothing means no parent has been set
    ''' yet.
    ''' </summary>
    Dim _CashierScrollHistoryId As System.Nullable(Of Integer)

    ''' <summary>
    ''' This is the only column flagged IsForeignKey, naming CashierScrollHistoryId in
    ''' x_CashierScrollHistory. IsUnique is False, so many detail rows may point at the same parent.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashierScrollHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=false, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CashierScrollHistoryId", FkTableName:="x_CashierScrollHistory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CashierScrollHistoryId() As System.Nullable(Of Integer)
        Get
            Return _CashierScrollHistoryId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CashierScrollHistoryId = value
        End Set
    End Property


    ''' <summary>
    ''' The column is declared AllowDbNull false, yet the Nullable type still accepts Nothing, and
    ''' this class does not check it.
    ''' </summary>
    Dim _DenominationId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Unlike CashierScrollHistoryId, this column is not flagged as a foreign key, so its attribute
    ''' names no related table or column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=false, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DenominationId() As System.Nullable(Of Integer)
        Get
            Return _DenominationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DenominationId = value
        End Set
    End Property


    ''' <summary>
    ''' Holds a plain count with no range check: zero, negative or very large values are stored
    ''' exactly as given.
    ''' </summary>
    Dim _Quantity As System.Nullable(Of Integer)

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=false, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Quantity() As System.Nullable(Of Integer)
        Get
            Return _Quantity
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Quantity = value
        End Set
    End Property


    ''' <summary>
    ''' The four audit columns (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) are the only
    ''' ones declared AllowDbNull true.
    ''' </summary>
    Dim _CreatedBy As System.Nullable(Of Integer)

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=true, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property


    Dim _CreatedOn As System.Nullable(Of Date)

    ''' <summary>
    ''' Maps to SQL datetime with precision 23 and scale 3, which means three fractional-second
    ''' digits. SqlDateTime starts at 1753-01-01, so an earlier Date fits this property but not that
    ''' column type.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=true, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property


    Dim _LastModifiedBy As System.Nullable(Of Integer)

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=true, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Set by nothing in this class: the audit fields change only when a caller assigns them.
    ''' </summary>
    Dim _LastModifiedOn As System.Nullable(Of Date)

    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=true, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property


    ''' <summary>
    ''' Leaves all eight fields Nothing, so callers can then set only the properties they need.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Fills the backing fields directly and bypasses the property setters, so any overridden
    ''' setter in a subclass is not run for these values. The arguments follow field order. For
    ''' example, New(Nothing, 5, 2, 10, Nothing, Nothing, Nothing, Nothing) gives a row with no key
    ''' yet, parent 5, denomination 2 and quantity 10.
    ''' </summary>
    Public Sub New(ByVal cashierscrolldetailhistoryid As System.Nullable(Of Integer), ByVal cashierscrollhistoryid As System.Nullable(Of Integer), ByVal denominationid As System.Nullable(Of Integer), ByVal quantity As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        _CashierScrollDetailHistoryId = cashierscrolldetailhistoryid
        _CashierScrollHistoryId = cashierscrollhistoryid
        _DenominationId = denominationid
        _Quantity = quantity
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

End Class
End Namespace
