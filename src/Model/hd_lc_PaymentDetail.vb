' Maps one payment-detail row to an object. Each property wraps a private nullable field, and its
' AdDbColumnInfoAttribute records the column metadata: name, database type, size, nullability, and
' key, identity and foreign-key flags. The full constructor sets all seven fields in one call,
' while the parameterless one leaves them at Nothing so callers can assign properties one by one.
' The SqlTypes import supplies the SqlInt32, SqlString and SqlDateTime types named as
' ProviderSpecificDataType.
Imports System.Data.SqlTypes

Namespace Model
	''' <summary>
	''' Adds nothing beyond field storage and attribute metadata; any shared entity behaviour comes
	''' from AdEntity.
	''' </summary>
	Public Class hd_lc_PaymentDetail
		Inherits AdEntity
		#Region " Constructors "

		''' <summary>
		''' Leaves every field at Nothing, including columns whose attribute says
		''' AllowDbNull:=False, so those must be assigned before the values are treated as a
		''' complete row.
		''' </summary>
		Public Sub New() 
		End Sub

		''' <summary>
		''' Arguments are copied to fields by position. CreatedBy and LastModifyBy are both
		''' Nullable(Of Int32), and CreatedOn and LastModifiedOn are both Nullable(Of DateTime), so
		''' swapping either pair still compiles and silently stores values in the wrong fields.
		''' </summary>
		Public Sub New( ByVal lcpaymentdetailid As Nullable(Of Int32),  ByVal lcapplicationid As Nullable(Of Int32),  ByVal paymentdoc As String,  ByVal createdby As Nullable(Of Int32),  ByVal createdon As Nullable(Of DateTime),  ByVal lastmodifyby As Nullable(Of Int32),  ByVal lastmodifiedon As Nullable(Of DateTime))
			_LCPaymentDetailId = lcpaymentdetailid
			_LCApplicationId = lcapplicationid
			_PaymentDoc = paymentdoc
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifyBy = lastmodifyby
			_LastModifiedOn = lastmodifiedon
		End Sub

		#End Region

		#Region " Entity Properties "

		''' <summary>
		''' Flagged as primary key, identity, auto-increment and read-only. The property still has a
		''' public setter, so the read-only flag is metadata only and is not enforced by this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCPaymentDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LCPaymentDetailId() As Nullable(Of Int32)
			Get
				Return _LCPaymentDetailId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LCPaymentDetailId = value
			End Set
		End Property
        ''' <summary>
        ''' Nothing until assigned, for example after the parameterless constructor.
        ''' </summary>
        Dim _LCPaymentDetailId As Nullable(Of Int32)

		''' <summary>
		''' Declared as a foreign key to LCApplicationId in LCApplication and not nullable in the
		''' database. The Nullable type lets the object exist before a parent id is known.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LCApplicationId", FkTableName:="LCApplication", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LCApplicationId() As Nullable(Of Int32)
			Get
				Return _LCApplicationId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LCApplicationId = value
			End Set
		End Property
        Dim _LCApplicationId As Nullable(Of Int32)

		''' <summary>
		''' Described as a varchar of size 250, but the setter does no length or null check, so a
		''' longer string or Nothing passes through unchanged.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="PaymentDoc", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
		Public Overridable Property PaymentDoc() As String
			Get
				Return _PaymentDoc
			End Get
			Set(ByVal value As String)
				_PaymentDoc = value
			End Set
		End Property
        Dim _PaymentDoc As String

		''' <summary>
		''' Not nullable in the database; the nullable field type only covers an object whose
		''' creator has not been set yet.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property
        Dim _CreatedBy As Nullable(Of Int32)

		''' <summary>
		''' Described as a datetime with precision 23 and scale 3, meaning three fractional-second
		''' digits at the database column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
        Dim _CreatedOn As Nullable(Of DateTime)

		''' <summary>
		''' Unlike the creation columns, this one allows database nulls, so Nothing here matches a
		''' null stored value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifyBy() As Nullable(Of Int32)
			Get
				Return _LastModifyBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LastModifyBy = value
			End Set
		End Property
        Dim _LastModifyBy As Nullable(Of Int32)

		''' <summary>
		''' Nullable in the database, like LastModifyBy, and shares CreatedOn's datetime precision
		''' and scale.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
        Dim _LastModifiedOn As Nullable(Of DateTime)

		#End Region
	End Class
End Namespace
