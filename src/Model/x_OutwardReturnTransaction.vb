' Holds one outward return transaction row as a plain data object: twelve private fields, each
' exposed through an Overridable property that only reads or writes its field. Each property
' carries an AdDbColumnInfoAttribute recording the matching column's name, database type, size,
' nullability, key and foreign key settings, so code that reads these attributes can map between
' the object and the table. Instances are filled either through the twelve-argument constructor or
' by setting properties one at a time after the parameterless constructor. No order of calls is
' required, and no field is validated or derived from another.
Namespace Model
	
	Public Class x_OutwardReturnTransaction
		
		''' <summary>
		''' Every value-type field is Nullable, so Nothing can stand for a value that has not been
		''' loaded or set. This holds even for columns whose metadata has AllowDbNull:=False.
		''' </summary>
		Private _OutwardReturnTransactionId As Nullable(Of Integer)
		Private _ClearingTransactionId As Nullable(Of Integer)
		Private _ReasonCode As Nullable(Of Integer)
		Private _Remarks As String
		Private _EnteredBy As Nullable(Of Integer)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)
		Private _TransactionId As Nullable(Of Integer)
		Private _TransactionDate As Nullable(Of DateTime)
		Private _ReturnCharges As Nullable(Of Decimal)
		    
		''' <summary>
		''' Leaves all twelve fields at Nothing, including ReturnCharges, whose column metadata
		''' declares a default of 0; that default is not applied here.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Assigns arguments to fields by position, in declaration order. Seven parameters share
		''' the type Nullable(Of Integer), so swapping two of them still compiles and stores each
		''' value in the wrong field. For example, passing a reason code id where
		''' clearingtransactionid is expected is not caught.
		''' </summary>
		Public Sub New(outwardreturntransactionid As Nullable(Of Integer), clearingtransactionid As Nullable(Of Integer), reasoncode As Nullable(Of Integer), remarks As String, enteredby As Nullable(Of Integer), createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime), transactionid As Nullable(Of Integer), transactiondate As Nullable(Of DateTime), returncharges As Nullable(Of Decimal))
			' The constructor writes backing fields directly, so an override of a property setter
			' in a derived class does not run for these initial values.
			_OutwardReturnTransactionId = outwardreturntransactionid
			_ClearingTransactionId = clearingtransactionid
			_ReasonCode = reasoncode
			_Remarks = remarks
			_EnteredBy = enteredby
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
			_TransactionId = transactionid
			_TransactionDate = transactiondate
			_ReturnCharges = returncharges
		End Sub
		
		''' <summary>
		''' Primary key metadata marks the column as identity, auto-increment and read-only, so its
		''' value is produced by the database. The setter below still accepts any value, including
		''' Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OutwardReturnTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property OutwardReturnTransactionId As Nullable(Of Integer)
			Get
				Return _OutwardReturnTransactionId
			End Get
			Set(value As Nullable(Of Integer))
				_OutwardReturnTransactionId = value
			End Set
		End Property
		
		''' <summary>
		''' Foreign key to ClearingTransactionId in x_ClearingTransaction. The column metadata marks
		''' it non-nullable, even though this property can hold Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ClearingTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ClearingTransactionId", FkTableName:="x_ClearingTransaction", NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ClearingTransactionId As Nullable(Of Integer)
			Get
				Return _ClearingTransactionId
			End Get
			Set(value As Nullable(Of Integer))
				_ClearingTransactionId = value
			End Set
		End Property
		
		''' <summary>
		''' This holds a key rather than code text: the metadata links it to CodeId in b_Code and
		''' marks it non-nullable.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReasonCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ReasonCode As Nullable(Of Integer)
			Get
				Return _ReasonCode
			End Get
			Set(value As Nullable(Of Integer))
				_ReasonCode = value
			End Set
		End Property
		
		''' <summary>
		''' Metadata describes a nullable varchar column of size 100. This property neither trims
		''' nor checks length, so a 150-character remark is kept in full on the object.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property Remarks As String
			Get
				Return _Remarks
			End Get
			Set(value As String)
				_Remarks = value
			End Set
		End Property
		
		''' <summary>
		''' EnteredBy is marked non-nullable, while CreatedBy and LastModifiedBy allow nulls. None
		''' of them is filled in automatically by this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property EnteredBy As Nullable(Of Integer)
			Get
				Return _EnteredBy
			End Get
			Set(value As Nullable(Of Integer))
				_EnteredBy = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property
		
		''' <summary>
		''' CreatedOn, LastModifiedOn and TransactionDate all map to SQL datetime columns with
		''' precision 23 and scale 3. Values are kept here exactly as assigned, and no timestamp is
		''' set when the object is created or modified.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
		
		''' <summary>
		''' TransactionId is a separate nullable int whose metadata records no foreign key. It is
		''' distinct from both OutwardReturnTransactionId and ClearingTransactionId.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property TransactionId As Nullable(Of Integer)
			Get
				Return _TransactionId
			End Get
			Set(value As Nullable(Of Integer))
				_TransactionId = value
			End Set
		End Property
		
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False,  _
		 DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property TransactionDate As Nullable(Of DateTime)
			Get
				Return _TransactionDate
			End Get
			Set(value As Nullable(Of DateTime))
				_TransactionDate = value
			End Set
		End Property
		
		''' <summary>
		''' Maps to a money column with HasDefaultValue:=True and DefaultValue:=0. Because the
		''' backing field starts as Nothing, ReturnCharges reads as Nothing rather than 0 until it
		''' is assigned. Callers that add charges must handle the empty case, for example
		''' If(ReturnCharges, 0D), which gives 0 for an unset value and 12.50 for a charge of 12.50.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ReturnCharges", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False,  _
		 IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=True,  _
		 DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255,  _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>  _
		Public Overridable Property ReturnCharges As Nullable(Of Decimal)
			Get
				Return _ReturnCharges
			End Get
			Set(value As Nullable(Of Decimal))
				_ReturnCharges = value
			End Set
		End Property
	
	End Class

End Namespace
