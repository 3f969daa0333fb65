' Holds one row of a daily deposit interest chart as a plain in-memory object: an account head,
' the period a rate applies to, the rate itself, a minimum interest amount and audit stamps.
' Values come in through the eleven-argument constructor or through the property setters, and the
' getters return them unchanged. No member validates, converts or computes anything. Each property
' carries an AdDbColumnInfoAttribute whose arguments describe its database column: name, DbType,
' size, nullability, and key and foreign-key flags. Instances share no state, and no call order is
' required.
Imports System

Namespace Model
	Public Class b_DailyDepositInterestChart
		#Region " Class Member Declarations "
		''' <summary>
		''' Every backing field is a nullable value type, so Nothing means "not set". Columns marked
		''' AllowDbNull:=False in the attributes below can still hold Nothing here, because no
		''' setter or constructor rejects it.
		''' </summary>
		Private _DailyDepositInterestChartId, _AccountHeadId As System.Int32?
		Private _EffectiveFrom, _EffectiveTo, _EntryDate As System.DateTime?
		Private _InterestRate As System.Decimal?
		Private _MinimumInterestAmount As System.Decimal?
		''' <summary>
		''' The audit fields are grouped by kind here, both user ids first and then both timestamps.
		''' The constructor takes them in a different order.
		''' </summary>
		Private _CreatedBy, _LastModifiedBy As System.Int32?
		Private _CreatedOn, _LastModifiedOn As System.DateTime?
		#End Region
		''' <summary>
		''' A parameterless instance leaves every field Nothing, including MinimumInterestAmount.
		''' Its attribute declares DefaultValue:=0, but that default is only metadata and this class
		''' does not apply it.
		''' </summary>
		Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are stored exactly as given, with no range or ordering checks, so an
        ''' EffectiveTo earlier than EffectiveFrom is accepted. Positional callers must follow this
        ''' parameter order, where createdon comes before lastmodifiedby, e.g. New(Nothing, 5,
        ''' fromDate, toDate, entry, 7.25D, 0D, 1, stamp, Nothing, Nothing).
        ''' </summary>
        Public Sub New(ByVal dailydepositinterestchartid As System.Int32?, ByVal accountheadid As System.Int32?, ByVal effectivefrom As System.DateTime?, ByVal effectiveto As System.DateTime?, ByVal entrydate As System.DateTime?, ByVal interestrate As System.Decimal?, ByVal minimuminterestamount As System.Decimal?, ByVal createdby As System.Int32?, ByVal createdon As System.DateTime?, ByVal lastmodifiedby As System.Int32?, ByVal lastmodifiedon As System.DateTime?)
            _DailyDepositInterestChartId = dailydepositinterestchartid
            _AccountHeadId = accountheadid
            _EffectiveFrom = effectivefrom
            _EffectiveTo = effectiveto
            _EntryDate = entrydate
            _InterestRate = interestrate
            _MinimumInterestAmount = minimuminterestamount
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The metadata marks this column as primary key, identity and auto-increment, with
        ''' IsReadOnly:=True. The setter below still assigns any value, and nothing in this class
        ''' prevents a caller from changing it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyDepositInterestChartId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
       Public Overridable Property DailyDepositInterestChartId As System.Nullable(Of Integer)
            Get
                Return _DailyDepositInterestChartId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DailyDepositInterestChartId = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata declares a foreign key to AccountHeadId in g_AccountHead. The class holds
        ''' only the integer and neither loads nor checks the referenced account head.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
       Public Overridable Property AccountHeadId As System.Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to SQL datetime (precision 23, scale 3), which stores time more coarsely than
        ''' .NET DateTime ticks. No truncation to the date happens here, so a value assigned with a
        ''' time of day keeps that time part in this object.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EffectiveFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
       Public Overridable Property EffectiveFrom As System.Nullable(Of DateTime)
            Get
                Return _EffectiveFrom
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _EffectiveFrom = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing ties this value to EffectiveFrom, so keeping the end on or after the start is
        ''' left to callers. Like EffectiveFrom, the metadata declares AllowDbNull:=False, yet the
        ''' property accepts Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EffectiveTo", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property EffectiveTo As System.Nullable(Of DateTime)
            Get
                Return _EffectiveTo
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _EffectiveTo = Value
            End Set
        End Property

        ''' <summary>
        ''' Independent of the effective range: neither the setter nor the constructor relates it to
        ''' EffectiveFrom or EffectiveTo, and the class never fills it in itself.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EntryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
       Public Overridable Property EntryDate As System.Nullable(Of DateTime)
            Get
                Return _EntryDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _EntryDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata declares numeric with precision 10 and scale 2, which allows at most eight
        ''' digits before the point and two after. For example, 7.25 fits exactly, while 7.255
        ''' carries a third decimal the column cannot hold. The Decimal property itself keeps
        ''' whatever scale is assigned.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property InterestRate As System.Nullable(Of Decimal)
            Get
                Return _InterestRate
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _InterestRate = Value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to SQL money (SqlMoney, ColumnSize 8), with HasDefaultValue:=True and
        ''' DefaultValue:=0 in the metadata. The property still starts as Nothing, so reading it
        ''' from a freshly built instance gives Nothing, not 0, until something assigns it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MinimumInterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property MinimumInterestAmount As System.Nullable(Of Decimal)
            Get
                Return _MinimumInterestAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _MinimumInterestAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' The four audit properties are the only ones whose metadata says AllowDbNull:=True, so
        ''' Nothing here matches a nullable column rather than an unset required value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
           Public Overridable Property CreatedBy As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Filled only through the constructor or this setter; the class never stamps the current
        ''' time on its own.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
       Public Overridable Property CreatedOn As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Paired with LastModifiedOn, but setting one does not touch the other, so keeping the
        ''' user and timestamp consistent is left to the caller.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
       Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Last of the mapped properties. Like every property here it is Overridable, so a derived
        ''' class can replace the getter or setter while the private field stays the same.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
       Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

    End Class
End Namespace
