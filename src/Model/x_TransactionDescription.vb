' Holds one row of a transaction-description table in memory as nine nullable backing fields, each
' exposed through an Overridable property. The full constructor copies its arguments straight into
' those fields, and the parameterless one leaves every field Nothing. Each property carries an
' AdDbColumnInfo attribute with the column's name, database type, size, nullability and key flags,
' for any code that reads that metadata by reflection. No setter validates, trims or converts. A
' value the attribute marks as non-nullable can still be Nothing in the object.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic

Namespace Model
Public Class x_TransactionDescription
#Region "Private member variables..."
	
    ''' <summary>
    ''' Every field is a Nullable or a String, so an unset value stays Nothing and is never confused
    ''' with 0, False or an empty date.
    ''' </summary>
    Private _TransactionDescriptionId As Nullable(Of Int32)
    Private _TransactionDescription As String
    Private _DebitCredit As Nullable(Of Int32)
    Private _IsSysEntry As Nullable(Of Boolean)
    Private _AccountTypeCode As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    Private _Createdon As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

	''' <summary>
	''' All fields stay Nothing here, so a caller has to assign each property before the object
	''' holds a usable row.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are positional and follow the field order. Six of them are Int32 or Nullable(Of
	''' Int32), so swapping, for example, createdby with lastmodifiedby still compiles and quietly
	''' stores the values in the wrong fields.
	''' </summary>
	Public Sub New(
	ByVal transactiondescriptionid As Nullable(Of Int32),
	ByVal transactiondescription As String,
	ByVal debitcredit As Nullable(Of Int32),
	ByVal issysentry As Nullable(Of Boolean),
	ByVal accounttypecode As Nullable(Of Int32),
	ByVal createdby As Nullable(Of Int32),
	ByVal createdon As Nullable(Of DateTime),
	ByVal lastmodifiedby As Nullable(Of Int32),
	ByVal lastmodifiedon As Nullable(Of DateTime)
	)
		_TransactionDescriptionId=transactiondescriptionid
		_TransactionDescription=transactiondescription
		_DebitCredit=debitcredit
		_IsSysEntry=issysentry
		_AccountTypeCode=accounttypecode
		_CreatedBy=createdby
		_Createdon=createdon
		_LastModifiedBy=lastmodifiedby
		_LastModifiedOn=lastmodifiedon
	End Sub

#Region "Public Properties..."
    ''' <summary>
    ''' The attribute marks this column as the primary key and non-nullable, but not as identity or
    ''' auto-increment. ColumnOrdinal is 0 on every property in this class, so ColumnName is the
    ''' only attribute value that tells the columns apart.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=False, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property TransactionDescriptionId() As Nullable(Of Int32)
		Get
			' Returns Nothing until a constructor argument or the setter supplies an id.
			Return _TransactionDescriptionId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			_TransactionDescriptionId=value
		End Set
	End Property
	''' <summary>
	''' ColumnSize 50 describes a varchar column. The setter does not truncate or check length, so a
	''' longer string is kept whole in the object.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="TransactionDescription", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=false, IsKey:=false, AllowDbNull:=False, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property TransactionDescription() As String
		Get
			Return _TransactionDescription
		End Get
		Set(ByVal value As String)
			' Nothing is accepted here even though the attribute says the column does not allow
			' nulls.
			_TransactionDescription=value
		End Set
	End Property
	''' <summary>
	''' This is one of the nullable columns, so Nothing here agrees with the metadata.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DebitCredit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property DebitCredit() As Nullable(Of Int32)
		Get
			Return _DebitCredit
		End Get
		Set(ByVal value As Nullable(Of Int32))
			_DebitCredit=value
		End Set
	End Property
	''' <summary>
	''' The column is a non-nullable bit while the property is Nullable(Of Boolean). A caller must
	''' set True or False before the value can match the column's rule.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsSysEntry", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=False, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsSysEntry() As Nullable(Of Boolean)
		Get
			Return _IsSysEntry
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			_IsSysEntry=value
		End Set
	End Property
	''' <summary>
	''' AllowDbNull is False here as well, yet the field starts as Nothing after the parameterless
	''' constructor.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountTypeCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=False, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountTypeCode() As Nullable(Of Int32)
		Get
			Return _AccountTypeCode
		End Get
		Set(ByVal value As Nullable(Of Int32))
			_AccountTypeCode=value
		End Set
	End Property
	''' <summary>
	''' CreatedBy and LastModifiedBy share the same Int32 metadata and both allow nulls. Only
	''' ColumnName distinguishes them.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Int32)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			_CreatedBy=value
		End Set
	End Property
	''' <summary>
	''' The property name and the ColumnName both read Createdon, with a lowercase o, so any lookup
	''' by name must use that exact spelling. Precision 23 and scale 3 describe a datetime with
	''' millisecond digits.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="Createdon", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property Createdon() As Nullable(Of DateTime)
		Get
			Return _Createdon
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			' The value is stored as given. Nothing here rounds it to the column's precision or
			' checks it against the datetime range.
			_Createdon=value
		End Set
	End Property
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			_LastModifiedBy=value
		End Set
	End Property
	''' <summary>
	''' Same datetime metadata as Createdon. Nothing in this class updates it when another property
	''' changes, so the caller sets it explicitly.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=True, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			' Because every property is Overridable, a derived class can intercept this setter,
			' for example to track changes, without touching the backing field.
			_LastModifiedOn=value
		End Set
	End Property

#End Region

End Class
End Namespace
