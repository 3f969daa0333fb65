' Holds one cash exchange record: the cashier and treasury involved, the amount, when it happened,
' and who created and last changed it. Every field is a Nullable, so a column that was never set
' can be told apart from zero or the minimum date. Each property carries an
' AdDbColumnInfoAttribute that describes its column's type, size, nullability and key role for
' code that reads those attributes. Callers either use the empty constructor and set properties
' one by one, or pass all nine values at once.
Imports System
Imports System.Data
Imports Pelravia.DataAccess.Attributes

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can intercept any get or set. The class
    ''' does no validation and has no behaviour beyond storing values.
    ''' </summary>
    Public Class x_CashExchange


#Region " Class Member Declarations "
		''' <summary>
		''' One declaration list gives all five fields the type Nullable(Of Integer). For example,
		''' CashierId = 0 has HasValue True and Value 0, while Nothing has HasValue False.
		''' </summary>
		Private _CashExchangeId, _CashierId, _TreasuryId, _CreatedBy, _LastModifiedBy As Nullable(Of Integer)
		''' <summary>
		''' Decimal rather than Double matches the money column named in the AmountOfExchange
		''' attribute, so amounts keep exact decimal digits instead of binary rounding.
		''' </summary>
		Private _AmountOfExchange As Nullable(Of Decimal)
		''' <summary>
		''' The creation, modification and exchange times share this nullable list; none is filled
		''' automatically by the class.
		''' </summary>
		Private _ExchangeDateTime, _CreatedOn, _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region " Constructors "

        ''' <summary>
        ''' Every field starts as Nothing, including CashExchangeId, which has no value until
        ''' something assigns it.
        ''' </summary>
        Public Sub New()
        End Sub


		''' <summary>
		''' The arguments are positional and partly share a type: cashierid, treasuryid, createdby
		''' and lastmodifiedby are all Nullable(Of Integer), so swapping two of them still compiles
		''' and quietly stores the wrong ids. amountofexchange comes after treasuryid here, not in
		''' field declaration order.
		''' </summary>
		Public Sub New(ByVal cashexchangeid As Nullable(Of Integer), ByVal cashierid As Nullable(Of Integer), ByVal treasuryid As Nullable(Of Integer), ByVal amountofexchange As Nullable(Of Decimal), ByVal exchangedatetime As Nullable(Of DateTime), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			' Each argument is copied straight into its field with no checks, so Nothing is
			' accepted for every column.
			Me._CashExchangeId = cashexchangeid
			Me._CashierId = cashierid
			Me._TreasuryId = treasuryid
			Me._AmountOfExchange = amountofexchange
			Me._ExchangeDateTime = exchangedatetime
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Class Property Declarations "

		
		''' <summary>
		''' The attribute marks this column as the identity, auto-increment primary key, read-only
		''' and not nullable. The property still has a public setter, so the class itself does not
		''' enforce read-only.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CashExchangeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashExchangeId() As Nullable(Of Integer)
            Get
                Return _CashExchangeId
            End Get
            Set(value As Nullable(Of Integer))
                ' The setter only stores the value; nothing records that the property changed.
                _CashExchangeId = value
            End Set
        End Property

		''' <summary>
		''' The column is nullable, and the attribute does not mark it as a foreign key, so
		''' IsForeignKey is False with no FkTableName.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierId() As Nullable(Of Integer)
            Get
                Return _CashierId
            End Get
            Set(value As Nullable(Of Integer))
                _CashierId = value
            End Set
        End Property

		''' <summary>
		''' Same metadata as CashierId: a nullable int column with no foreign-key information in the
		''' attribute.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TreasuryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TreasuryId() As Nullable(Of Integer)
            Get
                Return _TreasuryId
            End Get
            Set(value As Nullable(Of Integer))
                _TreasuryId = value
            End Set
        End Property

		''' <summary>
		''' The metadata declares a money column of 8 bytes with NumericPrecision 19. The property
		''' itself places no limit on digits or sign.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="AmountOfExchange", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property AmountOfExchange() As Nullable(Of Decimal)
            Get
                Return _AmountOfExchange
            End Get
            Set(value As Nullable(Of Decimal))
                _AmountOfExchange = value
            End Set
        End Property

		''' <summary>
		''' AllowDbNull is False for this column, but the property is nullable. A caller must give
		''' it a value before the record goes to a store that follows this metadata.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ExchangeDateTime", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ExchangeDateTime() As Nullable(Of DateTime)
            Get
                Return _ExchangeDateTime
            End Get
            Set(value As Nullable(Of DateTime))
                _ExchangeDateTime = value
            End Set
        End Property

		''' <summary>
		''' This audit field is set only through the property or the constructor; the class never
		''' stamps it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

		''' <summary>
		''' A nullable datetime column with precision 23 and scale 3 in the metadata. The class does
		''' not default it to the current time.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

		''' <summary>
		''' LastModifiedBy mirrors CreatedBy. Keeping the two pairs up to date is left to whoever
		''' changes the record.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

		''' <summary>
		''' This is the last audit column. Like CreatedOn, it is a nullable datetime that stays
		''' Nothing until it is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property


#End Region

    End Class

End Namespace
