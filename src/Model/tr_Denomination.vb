' Holds one row of denomination data in memory as a plain entity that inherits from AdEntity, with
' one private field behind each public property. Every property carries an AdDbColumnInfo
' attribute that declares its column name, database type, size, nullability and key or foreign-key
' role. The getters and setters only read and write the backing field, so the class itself runs no
' validation, defaulting or conversion. Callers either fill an instance field by field after the
' parameterless constructor or pass all thirteen values at once to the full constructor.
Imports AdDataAccessComponent
Imports Pelravia.Component.DataAccess
Imports Pelravia.Bank.Entity

Namespace Model
	''' <summary>
	''' The attributes declare DenominationId as the identity primary key and DenominationUnitId and
	''' CurrencyId as foreign keys to tr_DenominationUnit and g_Currency. The class only stores
	''' these values and never follows or checks the links.
	''' </summary>
	Public Class tr_Denomination
		Inherits AdEntity

#Region "Member Variables"
        ''' <summary>
        ''' Nullable so a new, unsaved instance can carry no key at all, which is the state the
        ''' parameterless constructor leaves it in.
        ''' </summary>
        Private _DenominationId As Nullable(Of Int32)

        Private _Denomination As Nullable(Of Int32)

        Private _CurrencyId As Nullable(Of Int32)

        ''' <summary>
        ''' Factor and DenominationValue are the only Decimal fields; both are declared with
        ''' precision 18 and scale 3 in their column metadata.
        ''' </summary>
        Private _Factor As Nullable(Of Decimal)

        Private _DenominationValue As Nullable(Of Decimal)

        ''' <summary>
        ''' Not nullable in the column metadata, unlike CurrencyId, yet still Nullable here, so the
        ''' field can be empty before it is assigned.
        ''' </summary>
        Private _DenominationUnitId As Nullable(Of Int32)

        Private _SequenceNo As Nullable(Of Int32)

        ''' <summary>
        ''' The six audit fields form three who and when pairs (created, last modified, passed);
        ''' nothing in this class fills or updates them.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)

        Private _CreatedOn As Nullable(Of DateTime)

        Private _LastModifiedBy As Nullable(Of Int32)

        Private _LastModifiedOn As Nullable(Of DateTime)

        Private _PassedBy As Nullable(Of Int32)

        Private _PassedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"
		''' <summary>
		''' Default Constructor
		''' </summary>
		Public Sub New()

		End Sub

		''' <summary>
		''' Constructor for the entity tr_Denomination
		''' </summary>
        Sub New(ByVal denominationid As Nullable(Of Int32), ByVal denomination As Nullable(Of Int32), ByVal currencyid As Nullable(Of Int32), ByVal factor As Nullable(Of Decimal), ByVal denominationvalue As Nullable(Of Decimal), ByVal denominationunitid As Nullable(Of Int32), ByVal sequenceno As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal passedby As Nullable(Of Int32), ByVal passedon As Nullable(Of DateTime))

            ' Assignment follows parameter position only. Most parameters share the types
            ' Nullable(Of Int32) or Nullable(Of DateTime), so passing two of them in the wrong
            ' order still compiles and silently stores each value in the wrong field.
            _DenominationId = denominationid
            _Denomination = denomination
            _CurrencyId = currencyid
            _Factor = factor
            _DenominationValue = denominationvalue
            _DenominationUnitId = denominationunitid
            _SequenceNo = sequenceno
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _PassedBy = passedby
            _PassedOn = passedon
        End Sub
#End Region

#Region "Public Properties"
		'''<Summary>
		''' The DenominationId.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, _
 IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property DenominationId() As Nullable(Of Int32)
			Get
				' Returns Nothing until a key has been set; reading .Value on that result throws
				' InvalidOperationException, so callers should test HasValue first.
				Return _DenominationId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' The metadata marks this column read-only and auto-incremented, but the setter
				' still stores any value, including Nothing, without a check.
				_DenominationId = value
			End Set
		End Property

		'''<Summary>
		''' The Denomination.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="Denomination", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property Denomination() As Nullable(Of Int32)
			Get
				' Declared with AllowDbNull False, but the getter can still return Nothing if no
				' value was ever assigned.
				Return _Denomination
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_Denomination = value
			End Set
		End Property

		'''<Summary>
		''' The CurrencyId.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CurrencyId", _
 FkTableName:="g_Currency", NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property CurrencyId() As Nullable(Of Int32)
			Get
				Return _CurrencyId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' Nothing is a valid value here because the column metadata allows database nulls
				' for this foreign key.
				_CurrencyId = value
			End Set
		End Property

		'''<Summary>
		''' The Factor.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, _
ColumnDescription:=Nothing, ColumnName:="Factor", ColumnOrdinal:=0, ColumnSize:=17, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
 CoreDbType:="decimal")> _
		Public Overridable Property Factor() As Nullable(Of Decimal)
			Get
				Return _Factor
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				' With precision 18 and scale 3 the column holds at most 15 integer digits and 3
				' fractional digits, for example 999999999999999.999. A value with more digits,
				' such as 0.0005, is stored here unchanged but cannot be held exactly by such a
				' column.
				_Factor = value
			End Set
		End Property

		'''<Summary>
		''' The DenominationValue.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, _
ColumnDescription:=Nothing, ColumnName:="DenominationValue", ColumnOrdinal:=0, ColumnSize:=17, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
 CoreDbType:="decimal")> _
		Public Overridable Property DenominationValue() As Nullable(Of Decimal)
			Get
				Return _DenominationValue
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				' Follows the same precision 18, scale 3 limit as Factor. The class never computes
				' or compares this value against Denomination or Factor.
				_DenominationValue = value
			End Set
		End Property

		'''<Summary>
		''' The DenominationUnitId.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="DenominationUnitId", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationUnitId", _
 FkTableName:="tr_DenominationUnit", NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property DenominationUnitId() As Nullable(Of Int32)
			Get
				Return _DenominationUnitId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' Must match a DenominationUnitId of a tr_DenominationUnit row, according to the
				' foreign key declared in the metadata, but the setter does not look it up.
				_DenominationUnitId = value
			End Set
		End Property

		'''<Summary>
		''' The SequenceNo.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="SequenceNo", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property SequenceNo() As Nullable(Of Int32)
			Get
				Return _SequenceNo
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' Nullable both here and in the metadata; any ordering this number gives to
				' denominations has to happen outside this class.
				_SequenceNo = value
			End Set
		End Property

		'''<Summary>
		''' The CreatedBy.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property

		'''<Summary>
		''' The CreatedOn.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
 CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				' Mapped to SqlDateTime, whose range is narrower than that of DateTime, so a value
				' such as DateTime.MinValue fits this property but not the declared column type.
				_CreatedOn = value
			End Set
		End Property

		'''<Summary>
		''' The LastModifiedBy.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property

		'''<Summary>
		''' The LastModifiedOn.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
 CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				' Stored exactly as given, with no update when other properties change; whoever
				' modifies the entity must set this and LastModifiedBy.
				_LastModifiedOn = value
			End Set
		End Property

		'''<Summary>
		''' The PassedBy.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property PassedBy() As Nullable(Of Int32)
			Get
				Return _PassedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' Holds an Int32 identifier in a column with no declared foreign key, so the
				' metadata does not say what table it refers to.
				_PassedBy = value
			End Set
		End Property

		'''<Summary>
		''' The PassedOn.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
 CoreDbType:="datetime")> _
		Public Overridable Property PassedOn() As Nullable(Of DateTime)
			Get
				Return _PassedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				' Subject to the same SqlDateTime range limit as CreatedOn; Nothing is allowed by
				' the metadata.
				_PassedOn = value
			End Set
		End Property

#End Region

	End Class

End Namespace
