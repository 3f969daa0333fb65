' Holds one table row: an identity key, two head ids, three money amounts, a count and four
' created/modified audit values, with each column described by an AdDbColumnInfo attribute on its
' property. Every value lives in a Nullable private field, so an unset column reads as Nothing
' rather than zero. Values come in through the eleven-argument constructor or the property setters
' and go out through the getters. No member reads another, so no call order is needed, and a
' setter called after construction replaces what the constructor stored.
Namespace Model

Public Class g_DeductMinBalHeadMap
    Inherits AdEntity

    ''' <summary>
    ''' One backing field per column. Each is Nullable so a missing value stays apart from a real
    ''' zero: after New() with no arguments, ChargesAmount.HasValue is False, while assigning 0D
    ''' makes HasValue True.
    ''' </summary>
    Private _DeductMinBalHeadMapId As Nullable(Of Integer)
    Private _AccountHeadId As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)
    Private _IncomeHeadId As Nullable(Of Integer)
    ''' <summary>
    ''' The three Decimal fields back columns described as SQL money with precision 19. Decimal
    ''' holds such amounts exactly, so 0.10 plus 0.20 gives 0.30 with no binary rounding.
    ''' </summary>
    Private _ChargesAmount As Nullable(Of Decimal)
    Private _MaxChargesAmount As Nullable(Of Decimal)
    Private _NoOfWithCount As Nullable(Of Integer)
    Private _ChequeChargesAmount As Nullable(Of Decimal)


    ''' <summary>
    ''' Leaves every field Nothing, so the object starts with no column set and is filled afterwards
    ''' through the properties.
    ''' </summary>
    Public Sub New()

	End Sub

    ''' <summary>
    ''' Arguments are positional. Six share Nullable(Of Integer), two share Nullable(Of Date) and
    ''' three share Nullable(Of Decimal), so swapping two of the same type still compiles and
    ''' silently stores each value under the wrong column. Keep call sites in the order shown.
    ''' Nothing passes through unchanged.
    ''' </summary>
    Public Sub New( ByVal deductminbalheadmapid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal incomeheadid As Nullable(Of Integer), ByVal chargesamount As Nullable(Of Decimal), ByVal maxchargesamount As Nullable(Of Decimal), ByVal noofwithcount As Nullable(Of Integer), ByVal chequechargesamount As Nullable(Of Decimal))
		' Assigns the fields directly rather than through the Overridable properties. A subclass
		' that overrides a setter therefore does not see its override run during construction.
		Me._DeductMinBalHeadMapId = deductminbalheadmapid
		Me._AccountHeadId = accountheadid
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._IncomeHeadId = incomeheadid
		Me._ChargesAmount = chargesamount
		Me._MaxChargesAmount = maxchargesamount
		Me._NoOfWithCount = noofwithcount
		Me._ChequeChargesAmount = chequechargesamount
	End Sub

    ''' <summary>
    ''' This column differs from every other one here. It alone has AllowDbNull False and is marked
    ''' identity, auto-increment, primary key and read-only. Its field is still Nullable, so an
    ''' object built with New() has no key value until one is assigned.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DeductMinBalHeadMapId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
    Public Overridable Property DeductMinBalHeadMapId() As Nullable(Of Integer)
		Get
			Return Me._DeductMinBalHeadMapId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			' The setter accepts any value even though the attribute says IsReadOnly True. The
			' attribute only describes the column, and nothing in this class enforces it.
			Me._DeductMinBalHeadMapId = value
		End Set
	End Property

    ''' <summary>
    ''' AccountHeadId and IncomeHeadId both carry IsForeignKey False and name no FK table or column.
    ''' Nothing in this metadata links them to another table, and any integer or Nothing is stored
    ''' as given.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
    Public Overridable Property AccountHeadId() As Nullable(Of Integer)
		Get
			Return Me._AccountHeadId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._AccountHeadId = value
		End Set
	End Property

    ''' <summary>
    ''' The class never fills the audit values itself. Whatever the caller assigns to CreatedBy,
    ''' CreatedOn, LastModifiedBy or LastModifiedOn, including Nothing, is exactly what the getters
    ''' return.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._CreatedBy = value
		End Set
	End Property

    ''' <summary>
    ''' Both date columns are described as SQL datetime with size 8, precision 23 and scale 3. A
    ''' .NET Date keeps finer ticks than that column type stores.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3)> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Nullable(Of Date))
			Me._CreatedOn = value
		End Set
	End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._LastModifiedBy = value
		End Set
	End Property

    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3)> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of Date))
			Me._LastModifiedOn = value
		End Set
	End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="IncomeHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
    Public Overridable Property IncomeHeadId() As Nullable(Of Integer)
		Get
			Return Me._IncomeHeadId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._IncomeHeadId = value
		End Set
	End Property

    ''' <summary>
    ''' ChargesAmount and MaxChargesAmount are stored independently, and neither setter compares
    ''' them. A ChargesAmount of 50 with a MaxChargesAmount of 20 is kept exactly as given.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="money", DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ChargesAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255)> _
    Public Overridable Property ChargesAmount() As Nullable(Of Decimal)
		Get
			Return Me._ChargesAmount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._ChargesAmount = value
		End Set
	End Property

    <AdDbColumnInfo(CoreDbType:="money", DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="MaxChargesAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255)> _
    Public Overridable Property MaxChargesAmount() As Nullable(Of Decimal)
		Get
			Return Me._MaxChargesAmount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._MaxChargesAmount = value
		End Set
	End Property

    ''' <summary>
    ''' NoOfWithCount has no range check, so zero or a negative count is stored unchanged. Nothing
    ''' is also accepted, since the attribute allows null.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NoOfWithCount", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
    Public Overridable Property NoOfWithCount() As Nullable(Of Integer)
		Get
			Return Me._NoOfWithCount
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._NoOfWithCount = value
		End Set
	End Property

    ''' <summary>
    ''' ChequeChargesAmount has its own field, so setting it leaves ChargesAmount and
    ''' MaxChargesAmount untouched, and the reverse holds as well.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="money", DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ChequeChargesAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255)> _
    Public Overridable Property ChequeChargesAmount() As Nullable(Of Decimal)
		Get
			Return Me._ChequeChargesAmount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			' Every property is Overridable, so a subclass may replace any getter or setter. The
			' constructor's direct field writes and the base-class members still act on the
			' private fields shown here.
			Me._ChequeChargesAmount = value
		End Set
	End Property

End Class
End Namespace
