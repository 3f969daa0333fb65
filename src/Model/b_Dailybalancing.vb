' Holds one daily balancing record: an identity key, an account id, a from/to date range, a
' balance and four audit fields. Each value sits in a private Nullable field behind an Overridable
' property, and each property carries an AdDbColumnInfoAttribute giving its column name, SQL type,
' size and nullability. The class stores values and does no checking of its own, so a FromDate
' later than ToDate or a missing Balance is accepted as given. It can be built empty and filled
' property by property, or filled in one call through the nine-argument constructor.
Imports System
Imports PELRAVIA.Bank.DataAccessComponents
Namespace Model
Public Class b_Dailybalancing
	Inherits AdEntity
	''' <summary>
	''' Leaves all nine fields as Nothing, so every HasValue is False until a caller or the base
	''' class fills the properties.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Copies the nine arguments into their fields in parameter order, with no validation. fromdate
	''' and todate share a type, as do createdby and modifiedby, so swapping them still compiles and
	''' goes unnoticed.
	''' </summary>
	Public Sub New(ByVal dailybalancingid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal fromdate As System.Nullable(Of DateTime), ByVal todate As System.Nullable(Of DateTime), ByVal balance As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal modifiedby As System.Nullable(Of Integer), ByVal modifiedon As System.Nullable(Of DateTime))
		' The base constructor runs before any field is assigned.
		MyBase.New()
		_DailyBalancingId = dailybalancingid
		_accountId = accountid
		_FromDate = fromdate
		_ToDate = todate
		_Balance = balance
		_CreatedBy = createdby
		_CreatedOn = createdon
		_ModifiedBy = modifiedby
		_ModifiedOn = modifiedon
	End Sub
	
	''' <summary>
	''' Backing field for the identity key; it stays Nothing on a record that was built but not yet
	''' given a key.
	''' </summary>
	Private _DailyBalancingId As System.Nullable(Of Integer)
	
	''' <summary>
	''' The metadata marks this column as an identity, auto-increment, read-only primary key, but
	''' the property setter below has no guard and stores any value it is given.
	''' </summary>
	<AdDbColumnInfoAttribute(ColumnName:="DailyBalancingId", ColumnSize:=4, DataType:=GetType(Integer), IsPrimaryKey:=true, AllowDbNull:=false, IsIdentity:=true, DbType:=System.Data.DbType.Int32,IsAutoIncrement:=true, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, IsReadOnly:=true, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property DailyBalancingId() As System.Nullable(Of Integer)
		Get
			Return _DailyBalancingId
		End Get
		Set
			_DailyBalancingId = Value
		End Set
	End Property
	''' <summary>
	''' Backing field for the account id; the metadata below marks it as not nullable.
	''' </summary>
	Private _accountId As System.Nullable(Of Integer)
	
	''' <summary>
	''' The column is declared non-nullable int with IsForeignKey false, so the metadata itself
	''' records no link to another table.
	''' </summary>
	<AdDbColumnInfoAttribute(ColumnName:="accountId", ColumnSize:=4, DataType:=GetType(Integer), IsPrimaryKey:=false, AllowDbNull:=false, IsIdentity:=false, DbType:=System.Data.DbType.Int32,IsAutoIncrement:=false, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property accountId() As System.Nullable(Of Integer)
		Get
			Return _accountId
		End Get
		Set
			_accountId = Value
		End Set
	End Property
	''' <summary>
	''' FromDate and ToDate bound the period the balance covers; nothing here keeps FromDate at or
	''' before ToDate.
	''' </summary>
	Private _FromDate As System.Nullable(Of DateTime)
	
	''' <summary>
	''' Mapped to a SQL datetime column (precision 23, scale 3), so stored values carry at most
	''' millisecond-level fractional seconds.
	''' </summary>
	<AdDbColumnInfoAttribute(ColumnName:="FromDate", ColumnSize:=8, DataType:=GetType(DateTime), IsPrimaryKey:=false, AllowDbNull:=false, IsIdentity:=false, DbType:=System.Data.DbType.DateTime,IsAutoIncrement:=false, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property FromDate() As System.Nullable(Of DateTime)
		Get
			Return _FromDate
		End Get
		Set
			_FromDate = Value
		End Set
	End Property
	Private _ToDate As System.Nullable(Of DateTime)
	
	''' <summary>
	''' Same datetime mapping as FromDate. A record with FromDate 2 and ToDate 1 of any month is
	''' stored unchanged.
	''' </summary>
	<AdDbColumnInfoAttribute(ColumnName:="ToDate", ColumnSize:=8, DataType:=GetType(DateTime), IsPrimaryKey:=false, AllowDbNull:=false, IsIdentity:=false, DbType:=System.Data.DbType.DateTime,IsAutoIncrement:=false, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property ToDate() As System.Nullable(Of DateTime)
		Get
			Return _ToDate
		End Get
		Set
			_ToDate = Value
		End Set
	End Property
	''' <summary>
	''' Decimal backing field; the attribute below ties it to a SQL money column.
	''' </summary>
	Private _Balance As System.Nullable(Of Decimal)
	
	''' <summary>
	''' SQL money keeps four fractional digits while Decimal can hold more. This property does no
	''' rounding, so 10.123456 is held here as is.
	''' </summary>
	<AdDbColumnInfoAttribute(ColumnName:="Balance", ColumnSize:=8, DataType:=GetType(Decimal), IsPrimaryKey:=false, AllowDbNull:=false, IsIdentity:=false, DbType:=System.Data.DbType.Decimal,IsAutoIncrement:=false, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property Balance() As System.Nullable(Of Decimal)
		Get
			Return _Balance
		End Get
		Set
			_Balance = Value
		End Set
	End Property
	''' <summary>
	''' From here on, the four audit fields map to nullable columns (AllowDbNull true), unlike the
	''' five fields above.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Integer)
	
	''' <summary>
	''' CreatedBy is a plain int column with no foreign-key metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(ColumnName:="CreatedBy", ColumnSize:=4, DataType:=GetType(Integer), IsPrimaryKey:=false, AllowDbNull:=true, IsIdentity:=false, DbType:=System.Data.DbType.Int32,IsAutoIncrement:=false, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set
			_CreatedBy = Value
		End Set
	End Property
	''' <summary>
	''' Nothing in this class sets CreatedOn automatically; it holds only what a caller or the
	''' constructor assigns.
	''' </summary>
	Private _CreatedOn As System.Nullable(Of DateTime)
	
	<AdDbColumnInfoAttribute(ColumnName:="CreatedOn", ColumnSize:=8, DataType:=GetType(DateTime), IsPrimaryKey:=false, AllowDbNull:=true, IsIdentity:=false, DbType:=System.Data.DbType.DateTime,IsAutoIncrement:=false, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set
			_CreatedOn = Value
		End Set
	End Property
	Private _ModifiedBy As System.Nullable(Of Integer)
	
	<AdDbColumnInfoAttribute(ColumnName:="ModifiedBy", ColumnSize:=4, DataType:=GetType(Integer), IsPrimaryKey:=false, AllowDbNull:=true, IsIdentity:=false, DbType:=System.Data.DbType.Int32,IsAutoIncrement:=false, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property ModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _ModifiedBy
		End Get
		Set
			_ModifiedBy = Value
		End Set
	End Property
	''' <summary>
	''' ModifiedOn, like ModifiedBy, is not refreshed by any setter in this class. A change to
	''' Balance leaves it at its previous value unless the caller updates it too.
	''' </summary>
	Private _ModifiedOn As System.Nullable(Of DateTime)
	
	<AdDbColumnInfoAttribute(ColumnName:="ModifiedOn", ColumnSize:=8, DataType:=GetType(DateTime), IsPrimaryKey:=false, AllowDbNull:=true, IsIdentity:=false, DbType:=System.Data.DbType.DateTime,IsAutoIncrement:=false, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnOrdinal:=0, IsReadOnly:=false, ColumnDescription:="", IsUnique:=false, IsKey:=false, DataTypeName:=Nothing, HasDefaultValue:=false, DefaultValue:=Nothing, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing)> _
	Public Overridable Property ModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _ModifiedOn
		End Get
		Set
			_ModifiedOn = Value
		End Set
	End Property
End Class
End Namespace
