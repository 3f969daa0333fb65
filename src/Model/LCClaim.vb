' Represents one claim record as a plain data object: private fields hold the values, and the
' public properties read and write them with no checks or conversion. The parameterless
' constructor leaves every field Nothing, while the full constructor fills all eighteen fields in
' declaration order. Each property carries an AdDbColumnInfoAttribute giving the column name,
' database type, size, nullability and key flags that it maps to. No state is shared between
' instances, and the properties can be set in any order.
Option Strict On
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Bank.DataAccessComponent


Namespace Model
	''' <summary>
	''' LCClaim Entity Object
	''' </summary>
	Public Class LCClaim
	    Inherits AdEntity
	    
		''' <summary>
		''' Backing field for the primary key; it stays Nothing on a new object until a value is
		''' assigned or loaded.
		''' </summary>
		Private _LCClaimId As Nullable(Of Int32)
		Private _LCApplicationId As Nullable(Of Int32)
		''' <summary>
		''' Held as Decimal in memory, although the mapped column is money, which keeps four decimal
		''' places.
		''' </summary>
		Private _Amount As Nullable(Of Decimal)
		''' <summary>
		''' String fields start as Nothing, like the Nullable fields, so a new object has no text in
		''' any column.
		''' </summary>
		Private _ReferenceNo As String
        Private _ModeOfPayment As String
		Private _AccountNumber As Nullable(Of Int32)
		Private _DDChequeNo As Nullable(Of Int32)
		''' <summary>
		''' The leading underscore lets the field use the name Date, which the property can only use
		''' in brackets because Date is a Visual Basic keyword.
		''' </summary>
		Private _Date As Nullable(Of DateTime)
		Private _ValidUpTo As Nullable(Of DateTime)
		Private _Remarks As String
		Private _EnteredBy As Nullable(Of Int32)
		''' <summary>
		''' Nullable(Of Boolean) has three states: Nothing, True and False, so "not yet set" is
		''' distinct from False.
		''' </summary>
		Private _PassFlag As Nullable(Of Boolean)
		Private _AuthorizedBy As Nullable(Of Int32)
		''' <summary>
		''' The four audit fields are plain storage; nothing in this class stamps the user or time
		''' on create or change.
		''' </summary>
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
		Private _ScrollId As Nullable(Of Int32)

#Region "Default Constructor"
		''' <summary>
		''' After this constructor, every Nullable field has HasValue False and every String field
		''' is Nothing.
		''' </summary>
		Public Sub New()
		End Sub
#End Region

#Region "Required Constructor"

		''' <summary>
		''' Parameters follow field order. Their names differ from the properties only in letter
		''' case, and Visual Basic is case-insensitive, so inside the body each name refers to the
		''' parameter.
		''' </summary>
		Public Sub New(Lcclaimid As  Nullable(Of Int32),Lcapplicationid As  Nullable(Of Int32),Amount As  Nullable(Of Decimal),Referenceno As  String ,modeofpayment as String, Accountnumber As  Nullable(Of Int32),Ddchequeno As  Nullable(Of Int32),[Date] As  Nullable(Of DateTime),Validupto As  Nullable(Of DateTime),Remarks As  String ,Enteredby As  Nullable(Of Int32),Passflag As  Nullable(Of Boolean),Authorizedby As  Nullable(Of Int32),Createdby As  Nullable(Of Int32),Createdon As  Nullable(Of DateTime),Lastmodifiedby As  Nullable(Of Int32),Lastmodifiedon As  Nullable(Of DateTime),Scrollid As  Nullable(Of Int32))
		    ' Fields are assigned directly, so any override of the Overridable setters in a
		    ' derived class does not run during construction.
		    _LCClaimId = LCClaimId
			_LCApplicationId = LCApplicationId
			_Amount = Amount
			_ReferenceNo = ReferenceNo
            ' ReferenceNo, ModeOfPayment and Remarks are all String, and AccountNumber and
            ' DDChequeNo are both Nullable(Of Int32). A positional call that swaps two of them
            ' still compiles and stores each value in the wrong field.
            _ModeOfPayment = modeofpayment
			_AccountNumber = AccountNumber
			_DDChequeNo = DDChequeNo
			' Brackets are required to use the keyword Date as a parameter name.
			_Date = [Date]
			_ValidUpTo = ValidUpTo
			_Remarks = Remarks
			_EnteredBy = EnteredBy
			_PassFlag = PassFlag
			_AuthorizedBy = AuthorizedBy
			_CreatedBy = CreatedBy
			_CreatedOn = CreatedOn
			_LastModifiedBy = LastModifiedBy
			_LastModifiedOn = LastModifiedOn
			_ScrollId = ScrollId
		End Sub
#End Region


		''' <summary>
		''' LCClaimId
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCClaimId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LCClaimId() As Nullable(Of Int32)
			Get
				' On an object built with the default constructor this returns Nothing, because
				' nothing has assigned the key yet.
				Return _LCClaimId
			End Get
			Set(Value As Nullable(Of Int32))
				' The setter accepts any value. The IsIdentity and IsReadOnly flags on the
				' attribute are metadata only and do not block an assignment made from code.
				_LCClaimId = Value
			End Set
		End Property

		''' <summary>
		''' LCApplicationId
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LCApplicationId", FkTableName:="LCApplication", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LCApplicationId() As Nullable(Of Int32)
			Get
				' The attribute marks this as a foreign key to the LCApplicationId column of the
				' LCApplication table, and the column does not allow NULL.
				Return _LCApplicationId
			End Get
			Set(Value As Nullable(Of Int32))
				' No lookup is done here; any Int32, or Nothing, is stored as given.
				_LCApplicationId = Value
			End Set
		End Property

		''' <summary>
		''' Amount
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property Amount() As Nullable(Of Decimal)
			Get
				' The column metadata is money with AllowDbNull False, so a value is expected
				' before the row is written, even though the property type allows Nothing.
				Return _Amount
			End Get
			Set(Value As Nullable(Of Decimal))
				' A value such as 10.12345 is kept exactly in memory, but a money column holds
				' only four decimal places.
				_Amount = Value
			End Set
		End Property

		''' <summary>
		''' ReferenceNo
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="ReferenceNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property ReferenceNo() As String
			Get
				' The column is varchar with ColumnSize 100 and does not allow NULL; the setter
				' does not check length.
				Return _ReferenceNo
			End Get
			Set(Value As String)
				_ReferenceNo = Value
			End Set
		End Property

	    ''' <summary>
	    ''' Mapped to a non-null varchar column of size 50; as with the other properties, length and
	    ''' content are not checked.
	    ''' </summary>
	    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="ModeOfPayment", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
	  Public Overridable Property ModeOfPayment() As String
	      Get
	          Return _ModeOfPayment
	      End Get
	      Set(ByVal value As String)
	          ' The parameter is declared as value and used as Value; the names match because
	          ' Visual Basic ignores case.
	          _ModeOfPayment = Value
	      End Set
	  End Property

	  
		''' <summary>
		''' AccountNumber
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountNumber() As Nullable(Of Int32)
			Get
				' Stored as Int32, so the largest account number it can hold is 2,147,483,647. As
				' a number, it also drops any leading zeros, so 00123 is held as 123.
				Return _AccountNumber
			End Get
			Set(Value As Nullable(Of Int32))
				_AccountNumber = Value
			End Set
		End Property

		''' <summary>
		''' DDChequeNo
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DDChequeNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DDChequeNo() As Nullable(Of Int32)
			Get
				' A nullable Int32 column, so the same Int32 range and loss of leading zeros apply
				' as for AccountNumber.
				Return _DDChequeNo
			End Get
			Set(Value As Nullable(Of Int32))
				_DDChequeNo = Value
			End Set
		End Property

		''' <summary>
		''' Date
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="Date", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property [Date]() As Nullable(Of DateTime)
			Get
				' The mapped column is SQL Server datetime, which rounds to increments of .000,
				' .003 or .007 seconds, so a value read back can differ slightly from the DateTime
				' that was set.
				Return _Date
			End Get
			Set(Value As Nullable(Of DateTime))
				_Date = Value
			End Set
		End Property

		''' <summary>
		''' ValidUpTo
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ValidUpTo", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property ValidUpTo() As Nullable(Of DateTime)
			Get
				' Nullable datetime column with the same rounding as Date. The setter stores any
				' value given.
				Return _ValidUpTo
			End Get
			Set(Value As Nullable(Of DateTime))
				_ValidUpTo = Value
			End Set
		End Property

		''' <summary>
		''' Remarks
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Remarks() As String
			Get
				' Optional varchar column of size 250, so Nothing is a valid value here.
				Return _Remarks
			End Get
			Set(Value As String)
				_Remarks = Value
			End Set
		End Property

		''' <summary>
		''' EnteredBy
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property EnteredBy() As Nullable(Of Int32)
			Get
				' The column does not allow NULL, unlike AuthorizedBy, so a value is expected here
				' for every record.
				Return _EnteredBy
			End Get
			Set(Value As Nullable(Of Int32))
				_EnteredBy = Value
			End Set
		End Property

		''' <summary>
		''' PassFlag
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property PassFlag() As Nullable(Of Boolean)
			Get
				' Reading .Value on the returned Nullable when it is Nothing throws
				' InvalidOperationException. Callers should check HasValue or use
				' GetValueOrDefault, which yields False.
				Return _PassFlag
			End Get
			Set(Value As Nullable(Of Boolean))
				_PassFlag = Value
			End Set
		End Property

		''' <summary>
		''' AuthorizedBy
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AuthorizedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AuthorizedBy() As Nullable(Of Int32)
			Get
				' Nullable int column, so a record can exist without this value.
				Return _AuthorizedBy
			End Get
			Set(Value As Nullable(Of Int32))
				_AuthorizedBy = Value
			End Set
		End Property

		''' <summary>
		''' CreatedBy
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				' The column does not allow NULL; the class does not fill it, so the caller has to
				' supply it.
				Return _CreatedBy
			End Get
			Set(Value As Nullable(Of Int32))
				_CreatedBy = Value
			End Set
		End Property

		''' <summary>
		''' CreatedOn
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				' The column does not allow NULL and uses datetime rounding; nothing here sets it
				' to the current time.
				Return _CreatedOn
			End Get
			Set(Value As Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property

		''' <summary>
		''' LastModifiedBy
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				' The column allows NULL, so Nothing is a valid value for a record that has not
				' been changed since creation.
				Return _LastModifiedBy
			End Get
			Set(Value As Nullable(Of Int32))
				_LastModifiedBy = Value
			End Set
		End Property

		''' <summary>
		''' LastModifiedOn
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				' Nullable datetime column, so the same rounding applies as for CreatedOn.
				Return _LastModifiedOn
			End Get
			Set(Value As Nullable(Of DateTime))
				_LastModifiedOn = Value
			End Set
		End Property

		''' <summary>
		''' ScrollId
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ScrollId() As Nullable(Of Int32)
			Get
				' The column does not allow NULL and holds an Int32; the property itself allows
				' Nothing.
				Return _ScrollId
			End Get
			Set(Value As Nullable(Of Int32))
				' Stored as given, with no range or existence check.
				_ScrollId = Value
			End Set
		End Property

	End Class
End Namespace
