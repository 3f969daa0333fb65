' Holds one credit tenor record as nullable fields. Each field is exposed through an Overridable
' property whose AdDbColumnInfo attribute names its database column, type, size, nullability and
' key role. Values come in through the full constructor or the setters and go out through the
' getters. Nothing here validates, converts or links them, so any rule on them is kept outside
' this class. Option Strict On makes each assignment into these typed fields need a widening or
' explicit conversion.
Option Strict On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Every property is Overridable, so a derived class can add checks or tracking around a single
	''' column without touching the fields here.
	''' </summary>
	Public Class p_CreditTenor

#Region " Class Member Declarations "
		''' <summary>
		''' Each field is Nullable so an unset value (HasValue False) stays distinct from zero or
		''' MinValue, even for columns the metadata marks as not allowing nulls, such as this
		''' identity key before a row exists.
		''' </summary>
		Private _CreditTenorId As Nullable(Of Integer)
		Private _CreditTypeId As Nullable(Of Integer)
		Private _ApplicableDate As Nullable(Of DateTime)
		Private _MinTenor As Nullable(Of Decimal)
		Private _MaxTenor As Nullable(Of Decimal)
		''' <summary>
		''' Remarks is a plain String, so its unset state is Nothing rather than a HasValue flag.
		''' </summary>
		Private _Remarks As String
		Private _Status As Nullable(Of Integer)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)


#End Region

		''' <summary>
		''' Leaves every field unset: each Nullable has HasValue False and Remarks is Nothing, ready
		''' to be filled through the setters.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Copies each argument straight into its field with no checks. Several parameters share a
		''' type, so swapping credittypeid and status (both Nullable(Of Integer)) compiles and
		''' silently stores each value in the other's column; named arguments such as status:=1
		''' avoid that.
		''' </summary>
		Public Sub New(ByVal credittenorid As Nullable(Of Integer), ByVal credittypeid As Nullable(Of Integer), ByVal applicabledate As Nullable(Of DateTime), ByVal mintenor As Nullable(Of Decimal), ByVal maxtenor As Nullable(Of Decimal), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			_CreditTenorId = credittenorid
			_CreditTypeId = credittypeid
			_ApplicableDate = applicabledate
			_MinTenor = mintenor
			_MaxTenor = maxtenor
			_Remarks = remarks
			_Status = status
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

#Region " Public Properties "

		''' <summary>
		''' The metadata marks this column as an int identity, auto-increment, primary key and
		''' read-only, yet the setter below accepts any value, so the read-only flag is declared
		''' here and not enforced by this property.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Int32, _
		  ColumnDescription:="", _
		  ColumnName:="CreditTenorId", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=4, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=False, _
		  IsIdentity:=True, _
		  IsAutoIncrement:=True, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Int32), _
		  IsPrimaryKey:=True, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=True, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=10, _
		  NumericScale:=255, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		  CoreDbType:="int")> _
		Public Overridable Property CreditTenorId() As Nullable(Of Integer)
			Get
				' Returns the stored Nullable as is; reading .Value on an unset result throws
				' InvalidOperationException, so check HasValue first.
				Return _CreditTenorId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_CreditTenorId = Value
			End Set
		End Property

		''' <summary>
		''' Declared as a foreign key to the CreditTypeId column of p_CreditType and as not allowing
		''' nulls, though the property itself takes Nothing without complaint.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Int32, _
		  ColumnDescription:="", _
		  ColumnName:="CreditTypeId", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=4, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=False, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Int32), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=True, _
		  FkColumnName:="CreditTypeId", _
		  FkTableName:="p_CreditType", _
		  NumericPrecision:=10, _
		  NumericScale:=255, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		  CoreDbType:="int")> _
		Public Overridable Property CreditTypeId() As Nullable(Of Integer)
			Get
				Return _CreditTypeId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_CreditTypeId = Value
			End Set
		End Property

		''' <summary>
		''' Maps to a not-null datetime column with scale 3, that is, three fractional-second digits
		''' in the column.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.DateTime, _
		  ColumnDescription:="", _
		  ColumnName:="ApplicableDate", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=8, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=False, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(DateTime), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=23, _
		  NumericScale:=3, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		  CoreDbType:="datetime")> _
		Public Overridable Property ApplicableDate() As Nullable(Of DateTime)
			Get
				Return _ApplicableDate
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_ApplicableDate = Value
			End Set
		End Property

		''' <summary>
		''' numeric(10,2): precision 10 with scale 2 leaves eight digits before the point and two
		''' after, so 12345678.99 fits while 123456789.00 has nine integer digits and does not; the
		''' Decimal here holds either. Setting MinTenor never checks or changes MaxTenor.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Decimal, _
		  ColumnDescription:="", _
		  ColumnName:="MinTenor", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=17, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=False, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Decimal), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=10, _
		  NumericScale:=2, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
		  CoreDbType:="numeric")> _
		Public Overridable Property MinTenor() As Nullable(Of Decimal)
			Get
				Return _MinTenor
			End Get
			Set(ByVal Value As Nullable(Of Decimal))
				_MinTenor = Value
			End Set
		End Property

		''' <summary>
		''' Same numeric(10,2) shape as MinTenor, but the metadata allows nulls, so an unset
		''' MaxTenor matches the column's rules while an unset MinTenor does not.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Decimal, _
		  ColumnDescription:="", _
		  ColumnName:="MaxTenor", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=17, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=True, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Decimal), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=10, _
		  NumericScale:=2, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
		  CoreDbType:="numeric")> _
		Public Overridable Property MaxTenor() As Nullable(Of Decimal)
			Get
				Return _MaxTenor
			End Get
			Set(ByVal Value As Nullable(Of Decimal))
				_MaxTenor = Value
			End Set
		End Property

		''' <summary>
		''' varchar(255) per the metadata; the property neither trims nor rejects a 300-character
		''' value.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.String, _
		  ColumnDescription:="", _
		  ColumnName:="Remarks", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=255, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=True, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(String), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=255, _
		  NumericScale:=255, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		  CoreDbType:="varchar")> _
		Public Overridable Property Remarks() As String
			Get
				Return _Remarks
			End Get
			Set(ByVal Value As String)
				_Remarks = Value
			End Set
		End Property

		''' <summary>
		''' Status is a not-null int in the metadata; this class declares no set of allowed values
		''' for it.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Int32, _
		  ColumnDescription:="", _
		  ColumnName:="Status", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=4, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=False, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Int32), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=10, _
		  NumericScale:=255, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		  CoreDbType:="int")> _
		Public Overridable Property Status() As Nullable(Of Integer)
			Get
				Return _Status
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_Status = Value
			End Set
		End Property

		''' <summary>
		''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow nulls in the metadata,
		''' and this class fills none of them automatically; callers set them.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Int32, _
		  ColumnDescription:="", _
		  ColumnName:="CreatedBy", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=4, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=True, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Int32), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=10, _
		  NumericScale:=255, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		  CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_CreatedBy = Value
			End Set
		End Property

		''' <summary>
		''' CreatedOn is the one property here whose metadata sets HasDefaultValue True; that flag
		''' does not change the field, which still starts unset after the parameterless constructor.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.DateTime, _
		  ColumnDescription:="", _
		  ColumnName:="CreatedOn", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=8, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=True, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(DateTime), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=True, _
		  DefaultValue:=0, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=23, _
		  NumericScale:=3, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		  CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property

		''' <summary>
		''' Neither this nor LastModifiedOn is updated when another property changes, so both keep
		''' whatever was last assigned.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.Int32, _
		  ColumnDescription:="", _
		  ColumnName:="LastModifiedBy", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=4, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=True, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(Int32), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=10, _
		  NumericScale:=255, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		  CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_LastModifiedBy = Value
			End Set
		End Property

		''' <summary>
		''' Same datetime shape as CreatedOn and ApplicableDate, nullable per the metadata.
		''' </summary>
		<AdDbColumnInfo( _
		  DbType:=DbType.DateTime, _
		  ColumnDescription:="", _
		  ColumnName:="LastModifiedOn", _
		  ColumnOrdinal:=0, _
		  ColumnSize:=8, _
		  IsUnique:=False, _
		  IsKey:=False, _
		  AllowDbNull:=True, _
		  IsIdentity:=False, _
		  IsAutoIncrement:=False, _
		  DataTypeName:=Nothing, _
		  DataType:=GetType(DateTime), _
		  IsPrimaryKey:=False, _
		  HasDefaultValue:=False, _
		  DefaultValue:=Nothing, _
		  IsReadOnly:=False, _
		  IsForeignKey:=False, _
		  FkColumnName:=Nothing, _
		  FkTableName:=Nothing, _
		  NumericPrecision:=23, _
		  NumericScale:=3, _
		  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		  CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				_LastModifiedOn = Value
			End Set
		End Property


#End Region

	End Class

End Namespace
