' Holds one denomination unit row in memory as a plain AdEntity with one private field behind each
' public property. AdDbColumnInfo attributes on the properties declare each column's type, size,
' nullability and key role, including DenominationUnitId as the identity primary key and
' CurrencyId as a foreign key to g_Currency. The accessors only read and write the backing fields
' and never validate or convert. The tr_Denomination entity points to this one through its own
' DenominationUnitId.
Imports AdDataAccessComponent
Imports Pelravia.Component.DataAccess
Imports Pelravia.Bank.Entity

Namespace Model
	''' <summary>
	''' Shares the audit field pattern of tr_Denomination but has a single text column,
	''' DenominationUnit, in place of numeric values.
	''' </summary>
	Public Class tr_DenominationUnit
		Inherits AdEntity

#Region "Member Variables"
        Private _DenominationUnitId As Nullable(Of Int32)

        ''' <summary>
        ''' The only reference-type field; it is Nothing, not an empty string, after the
        ''' parameterless constructor.
        ''' </summary>
        Private _DenominationUnit As String

        Private _CurrencyId As Nullable(Of Int32)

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
		''' Constructor for the entity tr_DenominationUnit
		''' </summary>
        Sub New(ByVal denominationunitid As Nullable(Of Int32), ByVal denominationunit As String, ByVal currencyid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal passedby As Nullable(Of Int32), ByVal passedon As Nullable(Of DateTime))

            ' Parameters are matched to fields by position. The String parameter is second, so a
            ' swap with any Nullable parameter fails to compile, while the Nullable(Of Int32) and
            ' Nullable(Of DateTime) parameters can still be swapped among themselves without an
            ' error.
            _DenominationUnitId = denominationunitid
            _DenominationUnit = denominationunit
            _CurrencyId = currencyid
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
		''' The DenominationUnitId.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
ColumnDescription:=Nothing, ColumnName:="DenominationUnitId", ColumnOrdinal:=0, ColumnSize:=4, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, _
 IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), _
 IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
 CoreDbType:="int")> _
		Public Overridable Property DenominationUnitId() As Nullable(Of Int32)
			Get
				' Nothing until a key is assigned; this is the value that
				' tr_Denomination.DenominationUnitId has to equal for its foreign key.
				Return _DenominationUnitId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				' Stores any value despite the read-only and identity flags in the metadata.
				_DenominationUnitId = value
			End Set
		End Property

		'''<Summary>
		''' The DenominationUnit.
		'''</Summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, _
ColumnDescription:=Nothing, ColumnName:="DenominationUnit", ColumnOrdinal:=0, ColumnSize:=50, _
 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
 IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), _
 IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
 FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
 CoreDbType:="varchar")> _
		Public Overridable Property DenominationUnit() As String
			Get
				' Can return Nothing even though the metadata declares the column as not nullable.
				Return _DenominationUnit
			End Get
			Set(ByVal value As String)
				' The metadata declares varchar with a size of 50, but the setter keeps strings of
				' any length and treats an empty string and Nothing as different values.
				_DenominationUnit = value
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
				' Both this entity and tr_Denomination carry their own CurrencyId. Neither class
				' checks that a denomination and its unit name the same currency.
				_CurrencyId = value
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
				' Mapped to SqlDateTime, so a DateTime below its range, such as DateTime.MinValue,
				' fits here but not in the declared column.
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
				' Not updated when other properties change; the caller sets it together with
				' LastModifiedBy.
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
				' Nullable in the metadata, so an unpassed row can keep Nothing here and in
				' PassedBy.
				_PassedOn = value
			End Set
		End Property

#End Region

	End Class

End Namespace
