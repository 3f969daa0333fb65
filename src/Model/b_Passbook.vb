' Holds one passbook row as plain nullable values: two constructors fill the private fields, and
' each public property reads or writes exactly one field with no checks or side effects. Each
' property carries an AdDbColumnInfoAttribute recording the matching database column's name, type,
' size, nullability and key or foreign-key role, for any code that reads column metadata from the
' type. Instances share no state and need no call order; a property never set simply returns
' Nothing. Option Strict On makes any narrowing conversion into these Integer and DateTime fields
' explicit.
Option Strict On

Namespace Model
Public Class b_Passbook

	''' <summary>
	''' Every backing field is Nullable, so an instance can exist before its row values are known,
	''' and an unset field reads back as Nothing rather than zero.
	''' </summary>
	Private _PassbookId As Nullable(Of Integer)

	Private _AccountId As Nullable(Of Integer)

	Private _LedgerId As Nullable(Of Integer)

	Private _LastLineNo As Nullable(Of Integer)

	Private _EnteredBy As Nullable(Of Integer)

	Private _CreatedBy As Nullable(Of Integer)

	Private _CreatedOn As Nullable(Of DateTime)

	Private _LastModifiedBy As Nullable(Of Integer)

	Private _LastModifiedOn As Nullable(Of DateTime)

	''' <summary>
	''' Leaves every field Nothing, for callers that create an empty instance and then assign
	''' properties one at a time.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Assigns arguments strictly by position. Seven of them are Integer? values, so passing a
	''' ledger id of 5 in the account slot still compiles and silently sets AccountId to 5; keep the
	''' argument order matched to the field list when adding or removing columns.
	''' </summary>
	Public Sub New(ByVal passbookid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal ledgerid As Nullable(Of Integer), ByVal lastlineno As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
		_PassbookId = passbookid
		_AccountId = accountid
		_LedgerId = ledgerid
		_LastLineNo = lastlineno
		_EnteredBy = enteredby
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

	''' <summary>
	''' The metadata marks PassbookId as the identity, auto-increment, read-only primary key,
	''' meaning the database supplies the number; the setter itself still accepts any value,
	''' including Nothing for an object not yet stored.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassbookId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PassbookId() As Nullable(Of Integer)
		Get
			Return _PassbookId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_PassbookId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to AccountId in b_Account. The metadata says the column disallows null, yet the
	''' property performs no check, so Nothing can still be held here.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountId() As Nullable(Of Integer)
		Get
			Return _AccountId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_AccountId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to LedgerId in x_Ledger, likewise declared non-null only in its metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LedgerId", FkTableName:="x_Ledger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LedgerId() As Nullable(Of Integer)
		Get
			Return _LedgerId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LedgerId = value
		End Set
	End Property

	''' <summary>
	''' Plain non-null int column with no key role; the class stores whatever number it is given and
	''' neither increments nor bounds it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastLineNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastLineNo() As Nullable(Of Integer)
		Get
			Return _LastLineNo
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LastLineNo = value
		End Set
	End Property

	''' <summary>
	''' Declared non-null, unlike CreatedBy and LastModifiedBy, which allow null; no foreign key is
	''' recorded for it even though it holds an integer like the audit user columns.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property EnteredBy() As Nullable(Of Integer)
		Get
			Return _EnteredBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_EnteredBy = value
		End Set
	End Property

	''' <summary>
	''' The four audit columns from here on are the only ones whose metadata permits null, so
	''' Nothing in them agrees with what the stored row can hold.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' Maps to an SQL Server datetime column (size 8, precision 23, scale 3); that type keeps less
	''' sub-second precision than a .NET DateTime, so a value written and read back may differ in
	''' its last milliseconds.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property

	''' <summary>
	''' Nullable int audit column paired with LastModifiedOn; the class does not keep the two in
	''' step, so one can be set while the other stays Nothing.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Same datetime mapping and precision limit as CreatedOn; nothing in this class updates it
	''' automatically when other properties change.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property

End Class
End Namespace
