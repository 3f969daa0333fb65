' Holds one row of the g_DenominationUnit table as an AdEntity, following the same pattern as
' g_Denomination. It has a private field per column, a constructor taking every column in field
' order, and an Overridable property per field whose AdDbColumnInfo attribute records the column's
' type, size, nullability and key flags. DenominationUnitId is the identity primary key, which
' g_Denomination.DenominationUnitId refers to through its foreign-key attribute. Getters and
' setters only read and write their field, so no validation, defaulting or tracking happens here.
Imports System
Imports System.Data
Imports AdDataAccessComponent
Namespace Model
	'''<summary>
	'''The g_DenominationUnit entity type.
	'''</summary>
	Public Class g_DenominationUnit
		Inherits AdEntity

		#Region " Declarations "
		''' <summary>
		''' Backing field for the primary key, which the attribute marks identity, auto-increment
		''' and read-only. It is Nothing on a new instance until assigned.
		''' </summary>
		Private _DenominationUnitId As System.Nullable(Of Integer)
		''' <summary>
		''' Backing field for a not-null varchar(50) column. Being a String rather than a Nullable,
		''' its unset value is Nothing. Nothing here enforces the 50-character size, so a
		''' 60-character name is accepted on the instance.
		''' </summary>
		Private _DenominationUnit As String
		''' <summary>
		''' A nullable int column. Unlike the same-named column on g_Denomination, its attribute
		''' does not mark it as a foreign key.
		''' </summary>
		Private _CurrencyId As System.Nullable(Of Integer)
		''' <summary>
		''' Six nullable audit columns, CreatedBy through PassedOn, which are paired and left
		''' unfilled by this class as in g_Denomination.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Integer)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Private _LastModifiedOn As System.Nullable(Of DateTime)
		Private _PassedBy As System.Nullable(Of Integer)
		Private _PassedOn As System.Nullable(Of DateTime)
		''' <summary>
		''' Backs a uniqueidentifier column that the attribute declares not nullable and marks as
		''' having a database default. The field itself is a Nullable Guid, so it stays Nothing
		''' until set.
		''' </summary>
		Private _msrepl_tran_version As System.Nullable(Of System.Guid)
		#End Region

		#Region " Constructors "
		''' <summary>
		''' Constructs a new instance of <see cref="g_DenominationUnit"></see> class.
		''' </summary>
		Public Sub New()
			' Leaves all ten fields Nothing, so callers fill them afterwards through the setters.
			MyBase.New()
		End Sub
		''' <summary>
		''' Constructs an instance of <see cref="g_DenominationUnit"></see> class with initialized values.
		''' </summary>
		''' <param name="denominationunitid"><see cref="g_DenominationUnit.DenominationUnitId"></see> value.</param>
		''' <param name="denominationunit"><see cref="g_DenominationUnit.DenominationUnit"></see> value.</param>
		''' <param name="currencyid"><see cref="g_DenominationUnit.CurrencyId"></see> value.</param>
		''' <param name="createdby"><see cref="g_DenominationUnit.CreatedBy"></see> value.</param>
		''' <param name="createdon"><see cref="g_DenominationUnit.CreatedOn"></see> value.</param>
		''' <param name="lastmodifiedby"><see cref="g_DenominationUnit.LastModifiedBy"></see> value.</param>
		''' <param name="lastmodifiedon"><see cref="g_DenominationUnit.LastModifiedOn"></see> value.</param>
		''' <param name="passedby"><see cref="g_DenominationUnit.PassedBy"></see> value.</param>
		''' <param name="passedon"><see cref="g_DenominationUnit.PassedOn"></see> value.</param>
		''' <param name="msrepl_tran_version"><see cref="g_DenominationUnit.msrepl_tran_version"></see> value.</param>
		Public Sub New( _
				ByVal denominationunitid As System.Nullable(Of Integer), _
				ByVal denominationunit As String, _
				ByVal currencyid As System.Nullable(Of Integer), _
				ByVal createdby As System.Nullable(Of Integer), _
				ByVal createdon As System.Nullable(Of DateTime), _
				ByVal lastmodifiedby As System.Nullable(Of Integer), _
				ByVal lastmodifiedon As System.Nullable(Of DateTime), _
				ByVal passedby As System.Nullable(Of Integer), _
				ByVal passedon As System.Nullable(Of DateTime), _
				ByVal msrepl_tran_version As System.Nullable(Of System.Guid) _
				)
			' Parameters follow the field order: five are Nullable(Of Integer), three Nullable(Of
			' DateTime), one String and one Nullable Guid. Swapping currencyid and createdby
			' compiles and puts each value in the other column.
			MyBase.New()
			' The key is copied as given, even though its column is marked identity and read-only.
			Me._DenominationUnitId = denominationunitid
			Me._DenominationUnit = denominationunit
			Me._CurrencyId = currencyid
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._PassedBy = passedby
			Me._PassedOn = passedon
			' The last argument is copied even when it is Nothing; the constructor does not
			' generate a Guid.
			Me._msrepl_tran_version = msrepl_tran_version
		End Sub
		#End Region

		#Region " Public Properties "
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.DenominationUnitId"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DenominationUnitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DenominationUnitId() As System.Nullable(Of Integer)
			Get
				' The setter accepts any value; the read-only flag in the attribute is not checked
				' here.
				Return Me._DenominationUnitId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._DenominationUnitId = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.DenominationUnit"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="DenominationUnit", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property DenominationUnit() As String
			Get
				' Returns the string exactly as stored, with no trimming or length check.
				Return Me._DenominationUnit
			End Get
			Set(ByVal value As String)
				Me._DenominationUnit = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.CurrencyId"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrencyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CurrencyId() As System.Nullable(Of Integer)
			Get
				' Plain accessor; Nothing is allowed, since AllowDbNull is True for this column.
				Return Me._CurrencyId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._CurrencyId = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.CreatedBy"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				' Audit accessors only read and write their fields; no user number or time stamp
				' is filled in automatically.
				Return Me._CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._CreatedBy = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.CreatedOn"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				' The attribute describes a datetime column with scale 3, so three
				' fractional-second digits.
				Return Me._CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.LastModifiedBy"></see>.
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
		''' Gets or sets the value for <see cref="g_DenominationUnit.LastModifiedOn"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' Independent of LastModifiedBy, so both must be set when a row is changed.
				Me._LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.PassedBy"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property PassedBy() As System.Nullable(Of Integer)
			Get
				Return Me._PassedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._PassedBy = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.PassedOn"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property PassedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._PassedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' Independent of PassedBy, like the other audit pairs.
				Me._PassedOn = value
			End Set
		End Property
		''' <summary>
		''' Gets or sets the value for <see cref="g_DenominationUnit.msrepl_tran_version"></see>.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Guid, ColumnDescription:=Nothing, ColumnName:="msrepl_tran_version", ColumnOrdinal:=0, ColumnSize:=16, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Guid), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid), CoreDbType:="uniqueidentifier")> _
		Public Overridable Property msrepl_tran_version() As System.Nullable(Of System.Guid)
			Get
				' Returns Nothing unless the constructor or the setter supplied a Guid, since
				' nothing here creates one.
				Return Me._msrepl_tran_version
			End Get
			Set(ByVal value As System.Nullable(Of System.Guid))
				Me._msrepl_tran_version = value
			End Set
		End Property
		#End Region

	End Class
End Namespace
