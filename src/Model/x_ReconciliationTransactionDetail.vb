' Holds one reconciliation transaction detail row as a plain mutable object, with one nullable
' backing field and one Overridable property for each column. Values enter through the full
' constructor or the setters and leave through the getters. No property has validation, side
' effects or a required call order. Each property carries AdDbColumnInfoAttribute arguments that
' record its column's name, database type, size, nullability and key or foreign-key links, so the
' class's shape has to stay in step with those arguments.
Namespace Model

''' <summary>
''' No Equals or GetHashCode override is declared, so two instances holding identical values are
''' still compared by reference.
''' </summary>
Public Class x_ReconciliationTransactionDetail

#Region "Private Members"		
		''' <summary>
		''' Left as Nothing by the parameterless constructor. Its column is described below as an
		''' identity, auto-increment, read-only primary key.
		''' </summary>
		Private _ReconciliationTransactionDetailId As Integer?		
		Private _AccountHeadId As Integer?		
		''' <summary>
		''' Unlike AccountHeadId, its column is marked as allowing null, so Nothing is an expected
		''' value here and not just an unset one.
		''' </summary>
		Private _AccountId As Integer?		
		Private _TransactionDate As Date?		
		''' <summary>
		''' As a Boolean? this has three states (True, False and Nothing), while the bit column it
		''' describes is marked as not nullable.
		''' </summary>
		Private _TransactionType As Boolean?		
		''' <summary>
		''' Decimal can hold more digits and decimal places than the money column it maps to. Money
		''' keeps four decimal places, so a value such as 10.12345 cannot be stored exactly as
		''' written.
		''' </summary>
		Private _TransactionAmount As Decimal?		
		''' <summary>
		''' String fields default to Nothing rather than an empty string when no value is supplied.
		''' </summary>
		Private _ChequeNumber As String		
		Private _ChequeDate As Date?		
		Private _Remarks As String		
		''' <summary>
		''' Marked as not nullable, unlike the CreatedBy and LastModifiedBy audit fields, which all
		''' allow null.
		''' </summary>
		Private _EnteredBy As Integer?		
		''' <summary>
		''' The four audit fields are only set by callers; nothing in this class stamps a user or
		''' time on construction or on any setter.
		''' </summary>
		Private _CreatedBy As Integer?		
		Private _CreatedOn As Date?		
		Private _LastModifiedBy As Integer?		
		Private _LastModifiedOn As Date?		
#End Region
    
#Region "Constructors"		
		''' <summary>
		''' Creates an instance with every field Nothing, to be filled afterwards through the
		''' property setters.
		''' </summary>
		Public Sub New()
        End Sub
		
		''' <summary>
		''' Parameters follow the declaration order of the fields and are copied one by one with no
		''' checks. Because several are Integer?, swapping accountheadid and accountid, or createdby
		''' and lastmodifiedby, still compiles and silently stores each value in the wrong field.
		''' </summary>
		Public Sub New(reconciliationtransactiondetailid As Integer?, accountheadid As Integer?, accountid As Integer?, transactiondate As Date?, transactiontype As Boolean?, transactionamount As Decimal?, chequenumber As String, chequedate As Date?, remarks As String, enteredby As Integer?, createdby As Integer?, createdon As Date?, lastmodifiedby As Integer?, lastmodifiedon As Date?)		
			Me._ReconciliationTransactionDetailId = reconciliationtransactiondetailid			
			Me._AccountHeadId = accountheadid			
			Me._AccountId = accountid			
			Me._TransactionDate = transactiondate			
			Me._TransactionType = transactiontype			
			Me._TransactionAmount = transactionamount			
			Me._ChequeNumber = chequenumber			
			Me._ChequeDate = chequedate			
			Me._Remarks = remarks			
			Me._EnteredBy = enteredby			
			Me._CreatedBy = createdby			
			Me._CreatedOn = createdon			
			Me._LastModifiedBy = lastmodifiedby			
			Me._LastModifiedOn = lastmodifiedon
        End Sub
#End Region

#Region "Properties"					
		''' <summary>
		''' The metadata marks this as the primary key, identity, auto-increment and read-only
		''' column, yet the property still has a public setter.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReconciliationTransactionDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ReconciliationTransactionDetailId As Integer?
			Get
				Return _ReconciliationTransactionDetailId
			End Get
			Set
				' Accepts any value, including Nothing, even though the column is marked as an
				' identity column.
				_ReconciliationTransactionDetailId = Value
			End Set
		End Property
					
		''' <summary>
		''' Refers to the AccountHeadId column of g_AccountHead and is marked as not nullable,
		''' although the property type still admits Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountHeadId As Integer?
			Get
				Return _AccountHeadId
			End Get
			Set
				' No lookup is made, so an id with no matching g_AccountHead row is kept as given.
				_AccountHeadId = Value
			End Set
		End Property
					
		''' <summary>
		''' Refers to the AccountId column of b_Account and, unlike AccountHeadId, is marked as
		''' allowing null.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountId As Integer?
			Get
				Return _AccountId
			End Get
			Set
				_AccountId = Value
			End Set
		End Property
					
		''' <summary>
		''' Maps to a datetime column, whose range begins in the year 1753. A Date earlier than
		''' that, such as Date.MinValue, does not fit the column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property TransactionDate As Date?
			Get
				Return _TransactionDate
			End Get
			Set
				_TransactionDate = Value
			End Set
		End Property
					
		''' <summary>
		''' The column is a non-nullable bit, so only True or False are meaningful at the column
		''' level.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property TransactionType As Boolean?
			Get
				Return _TransactionType
			End Get
			Set
				_TransactionType = Value
			End Set
		End Property
					
		''' <summary>
		''' Uses SqlMoney as the provider-specific type and "money" as the core type, while the .NET
		''' side uses Decimal.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property TransactionAmount As Decimal?
			Get
				Return _TransactionAmount
			End Get
			Set
				' No rounding or range check happens here, so any Decimal value is held unchanged.
				_TransactionAmount = Value
			End Set
		End Property
					
		''' <summary>
		''' The column size of 25 is recorded only as metadata; the setter does not truncate or
		''' reject longer strings.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription:="", ColumnName:="ChequeNumber", ColumnOrdinal:=0, ColumnSize:=25, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property ChequeNumber As String
			Get
				Return _ChequeNumber
			End Get
			Set
				' Stores the reference as given, so Nothing and an empty string stay distinct
				' values.
				_ChequeNumber = Value
			End Set
		End Property
					
		''' <summary>
		''' Nullable datetime column, so leaving this Nothing is consistent with the metadata when
		''' no cheque is involved.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ChequeDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property ChequeDate As Date?
			Get
				Return _ChequeDate
			End Get
			Set
				_ChequeDate = Value
			End Set
		End Property
					
		''' <summary>
		''' Declared as varchar with size 100, so the same length caveat as ChequeNumber applies.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Remarks As String
			Get
				Return _Remarks
			End Get
			Set
				' Accepts any length; the 100-character column limit is not checked here.
				_Remarks = Value
			End Set
		End Property
					
		''' <summary>
		''' Marked as not nullable, yet the property type admits Nothing and no default is supplied
		''' here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property EnteredBy As Integer?
			Get
				Return _EnteredBy
			End Get
			Set
				_EnteredBy = Value
			End Set
		End Property
					
		''' <summary>
		''' Nullable int column, which matches the Integer? property type.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy As Integer?
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property
					
		''' <summary>
		''' Nullable datetime column; the same 1753 lower bound applies as for TransactionDate.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn As Date?
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property
					
		''' <summary>
		''' Nullable int column, so an unmodified record can leave this Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = Value
			End Set
		End Property
					
		''' <summary>
		''' Nullable datetime column; it is not filled when any other property changes.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType := System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn As Date?
			Get
				Return _LastModifiedOn
			End Get
			Set
				' A plain assignment, like every other setter in the class, with no change
				' tracking and no update to LastModifiedBy.
				_LastModifiedOn = Value
			End Set
		End Property
				
#End Region

End Class

End Namespace
