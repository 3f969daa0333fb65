' Holds one row of an exceptional-transaction record in memory. The row has an identity key; links
' to an account, an account head, two b_Code entries and an OrgElement; the transaction's date,
' number, amount, remarks and type; the users who entered and passed it; and four audit values.
' Seventeen private backing fields sit behind seventeen Overridable properties. Each property's
' AdDbColumnInfoAttribute names its column, SQL type, size and nullability, and for five of them
' the referenced table and column. The parameterless constructor leaves every field Nothing, while
' the seventeen-argument constructor fills all of them positionally in one step. The class stores
' foreign-key integers only; it never loads, checks or navigates the rows they refer to.
Imports System
Imports AdDatabaseAccess
Imports AdDataAccessComponent

Namespace Model
	''' <summary>
	''' Entity class which is mapped to the table in the database
	''' </summary>	
	Public Class x_ExceptionalTransactions
		''' <summary>
		''' Default constructor. Must be present to enable the data access component 
		''' to create instances of this Entity dynamically
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Constructor with parameters to initialize the object.
		''' </summary>
		Public Sub New(
        ByVal exceptionaltransactionsid as System.Nullable(Of Int32) , 
        ByVal accountid as System.Nullable(Of Int32) , 
        ByVal accountheadid as System.Nullable(Of Int32) , 
        ByVal transactiondate as System.Nullable(Of DateTime) , 
        ByVal transactionnumber as System.Nullable(Of Int32) , 
        ByVal transactionamount as System.Nullable(Of Decimal) , 
        ByVal remarks as String , 
        ByVal transactioncode as System.Nullable(Of Int32) , 
        ByVal mode as System.Nullable(Of Int32) , 
        ByVal orgelementid as System.Nullable(Of Int32) , 
        ByVal transactiontype as System.Nullable(Of Int32) , 
        ByVal enteredby as System.Nullable(Of Int32) , 
        ByVal passedby as System.Nullable(Of Int32) , 
        ByVal createdby as System.Nullable(Of Int32) , 
        ByVal createdon as System.Nullable(Of DateTime) , 
        ByVal lastmodifiedby as System.Nullable(Of Int32) , 
        ByVal lastmodifiedon as System.Nullable(Of DateTime) )
            ' Assigns all seventeen arguments to their fields without validation, so any argument
            ' passed as Nothing leaves that property empty. Twelve of the parameters are
            ' Nullable(Of Int32), so passing mode where transactioncode belongs, or passedby where
            ' enteredby belongs, compiles without complaint and stores the values crosswise.
            _ExceptionalTransactionsId = exceptionaltransactionsid
            _AccountId = accountid
            _AccountHeadId = accountheadid
            ' transactiondate is one of only three arguments whose column the attributes record as
            ' not accepting nulls (with the key and enteredby), yet Nothing is accepted here just
            ' like for the others.
            _TransactionDate = transactiondate
            _TransactionNumber = transactionnumber
            ' Copied as a Decimal; a SQL Server money column keeps four decimal places, so a value
            ' such as 10.12345 has more fractional digits than the column stores.
            _TransactionAmount = transactionamount
            ' Remarks is the only reference-type argument; Nothing and "" are both accepted and
            ' stay distinct in the field.
            _Remarks = remarks
            _TransactionCode = transactioncode
            _Mode = mode
            _OrgElementId = orgelementid
            _TransactionType = transactiontype
            _EnteredBy = enteredby
            _PassedBy = passedby
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
        
        ''' <summary>
        ''' After the parameterless constructor every field below is Nothing, so code reading these
        ''' properties must test HasValue, or test for Nothing on Remarks, before use.
        ''' </summary>
        Private _ExceptionalTransactionsId        as System.Nullable(Of Int32)
        Private _AccountId        as System.Nullable(Of Int32)
        Private _AccountHeadId        as System.Nullable(Of Int32)
        Private _TransactionDate        as System.Nullable(Of DateTime)
        Private _TransactionNumber        as System.Nullable(Of Int32)
        ''' <summary>
        ''' Nullable(Of Decimal) keeps "no amount" (HasValue = False) apart from an amount of zero;
        ''' code that treats the two alike should use GetValueOrDefault explicitly.
        ''' </summary>
        Private _TransactionAmount        as System.Nullable(Of Decimal)
        ''' <summary>
        ''' The only non-Nullable field; its default is Nothing, not an empty string.
        ''' </summary>
        Private _Remarks        as String
        Private _TransactionCode        as System.Nullable(Of Int32)
        Private _Mode        as System.Nullable(Of Int32)
        Private _OrgElementId        as System.Nullable(Of Int32)
        Private _TransactionType        as System.Nullable(Of Int32)
        Private _EnteredBy        as System.Nullable(Of Int32)
        Private _PassedBy        as System.Nullable(Of Int32)
        Private _CreatedBy        as System.Nullable(Of Int32)
        Private _CreatedOn        as System.Nullable(Of DateTime)
        Private _LastModifiedBy        as System.Nullable(Of Int32)
        Private _LastModifiedOn        as System.Nullable(Of DateTime)
        
		''' <summary>
		''' ExceptionalTransactionsId
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "ExceptionalTransactionsId", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := true, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := true, _
              IsAutoIncrement := true, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := true, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property ExceptionalTransactionsId() as System.Nullable(Of Int32)
            Get
                ' Returns Nothing until a key is supplied. The attribute marks this column as
                ' primary key, identity, auto-increment and read-only.
                Return _ExceptionalTransactionsId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                ' Accepts any value, including Nothing or a key that another object already holds;
                ' the identity and read-only flags above are not enforced by this setter.
                _ExceptionalTransactionsId = Value
            End Set
        End Property

		''' <summary>
		''' AccountId
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "AccountId", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := true, _
              FkColumnName := "AccountId", _
              FkTableName := "b_Account", _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property AccountId() as System.Nullable(Of Int32)
            Get
                ' The attribute records this column as a foreign key to AccountId in b_Account and
                ' as nullable. The property holds only the integer, so changing it does not load
                ' or verify the referenced account.
                Return _AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                ' Any Int32 is stored, including zero or an id with no matching b_Account row;
                ' whether such a value is rejected depends on the database, not on this class.
                _AccountId = Value
            End Set
        End Property

		''' <summary>
		''' AccountHeadId
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "AccountHeadId", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := true, _
              FkColumnName := "AccountHeadId", _
              FkTableName := "g_AccountHead", _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property AccountHeadId() as System.Nullable(Of Int32)
            Get
                ' Foreign key to AccountHeadId in g_AccountHead, nullable per the attribute. It is
                ' independent of AccountId in this class; nothing checks that the account and the
                ' account head belong together.
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _AccountHeadId = Value
            End Set
        End Property

		''' <summary>
		''' TransactionDate
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "datetime", _
              DbType := System.Data.DbType.DateTime, _
              DataTypeName := Nothing, _
              DataType := GetType(DateTime), _
              ColumnSize := 8, _
              ColumnName := "TransactionDate", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 23, _
              NumericScale := 3, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
            )>  _
        Public Overridable Property TransactionDate() as System.Nullable(Of DateTime)
            Get
                ' One of three properties whose attribute records the column as not accepting
                ' nulls, while the Nullable type still allows Nothing here. A DateTime before
                ' 1753, such as DateTime.MinValue, is outside the SQL Server datetime range and is
                ' not caught.
                Return _TransactionDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Keeps full tick precision; a SQL Server datetime column rounds time to about a
                ' three-hundredth of a second, so a reloaded value can differ slightly in its
                ' fraction of a second.
                _TransactionDate = Value
            End Set
        End Property

		''' <summary>
		''' TransactionNumber
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "TransactionNumber", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property TransactionNumber() as System.Nullable(Of Int32)
            Get
                ' Here the attribute allows nulls for TransactionNumber, whereas the same-named
                ' property in x_Exception is recorded as not accepting them. No code in either
                ' class relates the two numbers.
                Return _TransactionNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionNumber = Value
            End Set
        End Property

		''' <summary>
		''' TransactionAmount
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "money", _
              DbType := System.Data.DbType.Decimal, _
              DataTypeName := Nothing, _
              DataType := GetType(Decimal), _
              ColumnSize := 8, _
              ColumnName := "TransactionAmount", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 19, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney) _
            )>  _
        Public Overridable Property TransactionAmount() as System.Nullable(Of Decimal)
            Get
                ' Maps to a money column (SqlMoney, column size 8) through a .NET Decimal. The
                ' sign is not checked, so negative amounts are stored as given, and HasValue =
                ' False means no amount rather than zero.
                Return _TransactionAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                ' Decimal can hold values far beyond the range of money, about plus or minus 922
                ' trillion; the setter stores them unchanged, and nothing here checks that limit.
                _TransactionAmount = Value
            End Set
        End Property

		''' <summary>
		''' Remarks
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "varchar", _
              DbType := System.Data.DbType.String, _
              DataTypeName := Nothing, _
              DataType := GetType(String), _
              ColumnSize := 100, _
              ColumnName := "Remarks", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 255, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
            )>  _
        Public Overridable Property Remarks() as String
            Get
                ' The attribute gives a column size of 100 and allows nulls; the getter returns
                ' exactly what was stored, which may be longer than that.
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                ' No trimming or length check, so a 120-character remark is kept whole in the
                ' object.
                _Remarks = Value
            End Set
        End Property

		''' <summary>
		''' TransactionCode
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "TransactionCode", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := true, _
              FkColumnName := "CodeId", _
              FkTableName := "b_Code", _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property TransactionCode() as System.Nullable(Of Int32)
            Get
                ' Foreign key to CodeId in b_Code, nullable per the attribute. Only the integer id
                ' is stored; the code's meaning is not available from this object.
                Return _TransactionCode
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionCode = Value
            End Set
        End Property

		''' <summary>
		''' Mode
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "Mode", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := true, _
              FkColumnName := "CodeId", _
              FkTableName := "b_Code", _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property Mode() as System.Nullable(Of Int32)
            Get
                ' Points to the same target as TransactionCode, CodeId in b_Code, so the metadata
                ' alone does not distinguish which codes belong to Mode and which to
                ' TransactionCode. A value valid for one passes the same foreign-key description
                ' for the other.
                Return _Mode
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _Mode = Value
            End Set
        End Property

		''' <summary>
		''' OrgElementId
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "OrgElementId", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := true, _
              FkColumnName := "OrgElementId", _
              FkTableName := "g_OrgElement", _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property OrgElementId() as System.Nullable(Of Int32)
            Get
                ' Foreign key to OrgElementId in g_OrgElement, nullable per the attribute; the
                ' setter stores any integer without looking up the referenced row.
                Return _OrgElementId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _OrgElementId = Value
            End Set
        End Property

		''' <summary>
		''' TransactionType
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "TransactionType", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property TransactionType() as System.Nullable(Of Int32)
            Get
                ' Unlike TransactionCode and Mode, this column carries no foreign-key flag in its
                ' attribute, so it is a plain nullable integer, and any Int32 value is accepted.
                Return _TransactionType
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                ' No range or set of allowed values is applied; 0, -1 and Int32.MaxValue are all
                ' stored as given.
                _TransactionType = Value
            End Set
        End Property

		''' <summary>
		''' EnteredBy
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "EnteredBy", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property EnteredBy() as System.Nullable(Of Int32)
            Get
                ' The third column whose attribute records it as not accepting nulls, and it has
                ' no foreign-key flag. The Nullable property can still be left as Nothing, for
                ' example after the parameterless constructor.
                Return _EnteredBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _EnteredBy = Value
            End Set
        End Property

		''' <summary>
		''' PassedBy
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "PassedBy", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property PassedBy() as System.Nullable(Of Int32)
            Get
                ' Nullable per the attribute, unlike EnteredBy. Nothing compares the two, so the
                ' same user id can be stored in both, or PassedBy can stay empty while EnteredBy
                ' is set.
                Return _PassedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _PassedBy = Value
            End Set
        End Property

		''' <summary>
		''' CreatedBy
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "CreatedBy", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property CreatedBy() as System.Nullable(Of Int32)
            Get
                ' CreatedBy and the three audit properties after it all allow nulls per their
                ' attributes, and none is filled automatically; each holds only what a caller
                ' assigns.
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property

		''' <summary>
		''' CreatedOn
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "datetime", _
              DbType := System.Data.DbType.DateTime, _
              DataTypeName := Nothing, _
              DataType := GetType(DateTime), _
              ColumnSize := 8, _
              ColumnName := "CreatedOn", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 23, _
              NumericScale := 3, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
            )>  _
        Public Overridable Property CreatedOn() as System.Nullable(Of DateTime)
            Get
                ' No current-time stamping happens here. A new object's CreatedOn stays Nothing
                ' unless the caller sets it.
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

		''' <summary>
		''' LastModifiedBy
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "LastModifiedBy", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property LastModifiedBy() as System.Nullable(Of Int32)
            Get
                ' Independent of CreatedBy; this class never copies one into the other or requires
                ' both to be set.
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property

		''' <summary>
		''' LastModifiedOn
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "datetime", _
              DbType := System.Data.DbType.DateTime, _
              DataTypeName := Nothing, _
              DataType := GetType(DateTime), _
              ColumnSize := 8, _
              ColumnName := "LastModifiedOn", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 23, _
              NumericScale := 3, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
            )>  _
        Public Overridable Property LastModifiedOn() as System.Nullable(Of DateTime)
            Get
                ' Never compared with CreatedOn or TransactionDate, so a last-modified time
                ' earlier than either is accepted unchanged.
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Plain overwrite with no change tracking. Since the property is Overridable, a
                ' subclass can add behaviour around this assignment, but the base setter only
                ' stores the value.
                _LastModifiedOn = Value
            End Set
        End Property

    End Class

End Namespace
