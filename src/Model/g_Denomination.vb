' Holds one row of the g_Denomination table as an AdEntity. Each private nullable field backs one
' Overridable property, and each property carries an AdDbColumnInfo attribute giving the column's
' name, database type, size, precision, nullability and key flags. Values come in through the full
' constructor, whose parameters follow the field order, or through the property setters. They go
' out through the getters unchanged, because this class does no conversion, validation or change
' tracking. The attributes mark DenominationId as an identity primary key, and CurrencyId and
' DenominationUnitId as foreign keys to the g_Currency and g_DenominationUnit tables.
Imports System
Imports System.Data
Imports AdDataAccessComponent
Namespace Model
	'''<summary>
	'''The g_Denomination entity type.
	'''</summary>
	Public Class g_Denomination
		Inherits AdEntity

		#Region " Declarations "
		''' <summary>
		''' Backing field for the primary key. It stays Nothing on an instance built with the
		''' parameterless constructor. The column attribute marks it identity, auto-increment and
		''' read-only, so the number for a new row comes from the database rather than from this
		''' class.
		''' </summary>
		Private _DenominationId As System.Nullable(Of Integer)
		''' <summary>
		''' Backing field for an int column that does not allow nulls. The Nullable type still lets
		''' it hold Nothing until a value is set.
		''' </summary>
		Private _Denomination As System.Nullable(Of Integer)
		''' <summary>
		''' The column allows nulls and is marked as a foreign key to the CurrencyId column of
		''' g_Currency.
		''' </summary>
		Private _CurrencyId As System.Nullable(Of Integer)
		''' <summary>
		''' Backing field for a decimal(18,3) column that does not allow nulls. It keeps at most 15
		''' digits before the point and 3 after, so 1234.5 fits, while 0.0005 has more fractional
		''' digits than the column keeps.
		''' </summary>
		Private _Factor As System.Nullable(Of Decimal)
		''' <summary>
		''' Has the same not-null decimal(18,3) shape as Factor. Nothing in this class relates the
		''' two values or computes one from the other.
		''' </summary>
		Private _DenominationValue As System.Nullable(Of Decimal)
		''' <summary>
		''' Unlike CurrencyId, this foreign key column, which points at g_DenominationUnit, does not
		''' allow nulls.
		''' </summary>
		Private _DenominationUnitId As System.Nullable(Of Integer)
		''' <summary>
		''' Nullable in the database, and no code here assigns or checks it.
		''' </summary>
		Private _SequenceNo As System.Nullable(Of Integer)
		''' <summary>
		''' CreatedBy through PassedOn form three pairs of a user number and a datetime. All six
		''' columns allow nulls, and this class never fills them itself, so they hold only what the
		''' constructor or the setters receive.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Integer)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Private _LastModifiedOn As System.Nullable(Of DateTime)
		Private _PassedBy As System.Nullable(Of Integer)
		Private _PassedOn As System.Nullable(Of DateTime)
		#End Region

		#Region " Constructors "
		''' <summary>
		''' Constructs a new instance of <see cref="g_Denomination"></see> class.
		''' </summary>
		Public Sub New()
			' Leaves all thirteen fields Nothing, so callers fill them afterwards through the
			' property setters.
			MyBase.New()
		End Sub
		''' <summary>
		''' Constructs an instance of <see cref="g_Denomination"></see> class with initialized values.
		''' </summary>
		''' <param name="denominationid"><see cref="g_Denomination.DenominationId"></see> value.</param>
		''' <param name="denomination"><see cref="g_Denomination.Denomination"></see> value.</param>
		''' <param name="currencyid"><see cref="g_Denomination.CurrencyId"></see> value.</param>
		''' <param name="factor"><see cref="g_Denomination.Factor"></see> value.</param>
		''' <param name="denominationvalue"><see cref="g_Denomination.DenominationValue"></see> value.</param>
		''' <param name="denominationunitid"><see cref="g_Denomination.DenominationUnitId"></see> value.</param>
		''' <param name="sequenceno"><see cref="g_Denomination.SequenceNo"></see> value.</param>
		''' <param name="createdby"><see cref="g_Denomination.CreatedBy"></see> value.</param>
		''' <param name="createdon"><see cref="g_Denomination.CreatedOn"></see> value.</param>
		''' <param name="lastmodifiedby"><see cref="g_Denomination.LastModifiedBy"></see> value.</param>
		''' <param name="lastmodifiedon"><see cref="g_Denomination.LastModifiedOn"></see> value.</param>
		''' <param name="passedby"><see cref="g_Denomination.PassedBy"></see> value.</param>
		''' <param name="passedon"><see cref="g_Denomination.PassedOn"></see> value.</param>
		Public Sub New( _
				ByVal denominationid As System.Nullable(Of Integer), _
				ByVal denomination As System.Nullable(Of Integer), _
				ByVal currencyid As System.Nullable(Of Integer), _
				ByVal factor As System.Nullable(Of Decimal), _
				ByVal denominationvalue As System.Nullable(Of Decimal), _
				ByVal denominationunitid As System.Nullable(Of Integer), _
				ByVal sequenceno As System.Nullable(Of Integer), _
				ByVal createdby As System.Nullable(Of Integer), _
				ByVal createdon As System.Nullable(Of DateTime), _
				ByVal lastmodifiedby As System.Nullable(Of Integer), _
				ByVal lastmodifiedon As System.Nullable(Of DateTime), _
				ByVal passedby As System.Nullable(Of Integer), _
				ByVal passedon As System.Nullable(Of DateTime) _
				)
			' Parameters follow the field order: eight are Nullable(Of Integer), two Nullable(Of
			' Decimal) and three Nullable(Of DateTime). Swapping two of the same type, such as
			' currencyid and denominationunitid, still compiles and stores each value in the other
			' column.
			MyBase.New()
			' The key is copied as given; nothing here stops a caller from supplying a value for a
			' column the attribute marks read-only and identity.
			Me._DenominationId = denominationid
			Me._Denomination = denomination
			Me._CurrencyId = currencyid
			Me._Factor = factor
			Me._DenominationValue = denominationvalue
			Me._DenominationUnitId = denominationunitid
			Me._SequenceNo = sequenceno
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._PassedBy = passedby
			Me._PassedOn = passedon
		End Sub
		#End Region

		#Region " Public Properties "
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.DenominationId"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DenominationId() As System.Nullable(Of Integer)
			Get
				' Getter and setter are plain field access. The IsReadOnly and IsIdentity flags
				' are attribute metadata only as far as this class goes, so the setter accepts any
				' value.
				Return Me._DenominationId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._DenominationId = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.Denomination"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Denomination", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property Denomination() As System.Nullable(Of Integer)
			Get
				' Returns the stored value unchanged, which is Nothing when the field was never
				' set, even though the column is not nullable.
				Return Me._Denomination
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._Denomination = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.CurrencyId"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CurrencyId() As System.Nullable(Of Integer)
			Get
				' Nothing is a legal value here, since the attribute sets AllowDbNull to True for
				' this column.
				Return Me._CurrencyId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._CurrencyId = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.Factor"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Factor", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
		Public Overridable Property Factor() As System.Nullable(Of Decimal)
			Get
				' No rounding or range check happens on get or set, so a value with more than
				' three decimal places is held in full on the instance.
				Return Me._Factor
			End Get
			Set(ByVal value As System.Nullable(Of Decimal))
				Me._Factor = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.DenominationValue"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="DenominationValue", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
		Public Overridable Property DenominationValue() As System.Nullable(Of Decimal)
			Get
				' Returns exactly what was set, with no link to Factor or Denomination.
				Return Me._DenominationValue
			End Get
			Set(ByVal value As System.Nullable(Of Decimal))
				Me._DenominationValue = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.DenominationUnitId"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DenominationUnitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationUnitId", FkTableName:="g_DenominationUnit", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DenominationUnitId() As System.Nullable(Of Integer)
			Get
				' Refers to the DenominationUnitId column of g_DenominationUnit. Because the
				' attribute disallows nulls, a row built from this instance needs a value here.
				Return Me._DenominationUnitId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._DenominationUnitId = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.SequenceNo"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SequenceNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property SequenceNo() As System.Nullable(Of Integer)
			Get
				' Plain accessor; this class keeps no ordering or uniqueness of sequence numbers.
				Return Me._SequenceNo
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._SequenceNo = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.CreatedBy"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				' Audit accessors only read and write their fields; setting one fills no user
				' number or time stamp automatically.
				Return Me._CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._CreatedBy = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.CreatedOn"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				' The attribute gives this datetime column scale 3, so three fractional-second
				' digits are described for it.
				Return Me._CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.LastModifiedBy"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._LastModifiedBy = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.LastModifiedOn"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' Setting LastModifiedBy does not touch this field, so a caller that updates one
				' of the pair must set the other itself.
				Me._LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.PassedBy"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property PassedBy() As System.Nullable(Of Integer)
			Get
				Return Me._PassedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				' PassedBy and PassedOn are as independent of each other as the other audit pairs.
				Me._PassedBy = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_Denomination.PassedOn"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property PassedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._PassedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				Me._PassedOn = value
			End Set
		End Property
		#End Region

	End Class
End Namespace
