' Holds one ledger record as a plain data carrier. Each column value lives in a private Nullable
' or String field, and a matching Overridable property exposes it unchanged, tagged with
' AdDbColumnInfoAttribute metadata that records the column name, SQL type, size, nullability and
' key flags. Values come in through the full constructor, which copies each argument into its
' field, or through the parameterless constructor followed by property setters. They go out only
' through the getters. No member validates, converts or derives anything, so the column rules in
' the attributes (non-null columns, varchar lengths, money precision) hold only if callers keep
' them.
#Region "Namespace"
Imports System
#End Region

Namespace Model
    ''' <summary>
    ''' Every property below is Overridable and every backing field is Private. A derived class can
    ''' change how a value is read or written, but it can reach the stored value only through the
    ''' base property.
    ''' </summary>
    Public Class x_Ledger
        Inherits AdEntity

        ''' <summary>
        ''' Stays Nothing until a caller or the full constructor assigns it. No code here produces a
        ''' value, even though the attribute on LedgerId marks the column as an identity.
        ''' </summary>
        Private _LedgerId As Nullable(Of Integer)
        Private _AccountId As Nullable(Of Integer)
        Private _TokenNumber As String
        Private _TransactionNumber As Nullable(Of Integer)
        Private _BatchNumber As Nullable(Of Integer)
        Private _ContraTransactionNumber As Nullable(Of Integer)
        ''' <summary>
        ''' TransactionDate, ChequeDate, CreatedOn and LastModifiedOn are all Nullable(Of DateTime).
        ''' Nothing stands for "no date", which is distinct from DateTime.MinValue.
        ''' </summary>
        Private _TransactionDate As Nullable(Of DateTime)
        Private _TransactionType As Nullable(Of Integer)
        Private _ModeOfTransactionCode As Nullable(Of Integer)
        Private _DescriptionCode As Nullable(Of Integer)
        Private _Remarks As String
        Private _ChequeNumber As String
        Private _ChequeDate As Nullable(Of DateTime)
        Private _ChequePaidTo As String
        Private _AccountHeadId As Nullable(Of Integer)
        ''' <summary>
        ''' TransactionAmount, Balance and CurrencyAmount are each stored separately. No member
        ''' recomputes one from another or from ConversionFactor.
        ''' </summary>
        Private _TransactionAmount As Nullable(Of Decimal)
        Private _Balance As Nullable(Of Decimal)
        Private _CashierId As Nullable(Of Integer)
        Private _OrgElementId As Nullable(Of Integer)
        Private _EnteredBy As Nullable(Of Integer)
        Private _PassedBy As Nullable(Of Integer)
        Private _BaseAccountHeadId As Nullable(Of Integer)
        Private _SlipNumber As String
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
        Private _Source As Nullable(Of Integer)
        Private _InstrumentTypeId As Nullable(Of Integer)
        Private _InstrumentId As Nullable(Of Integer)
        Private _OtherReceivableId As Nullable(Of Integer)
        ''' <summary>
        ''' Begins as Nothing and is never filled with a new Guid here. Guid.Empty would be a real
        ''' value, not the same as Nothing.
        ''' </summary>
        Private _GUID As Nullable(Of Guid)
        Private _Row_Id As Nullable(Of Integer)
        ''' <summary>
        ''' Three states are possible: True, False or Nothing. The bit column's AllowDbNull:=True
        ''' keeps all three consistent with the metadata.
        ''' </summary>
        Private _isNullifyContra As Nullable(Of Boolean)
        Private _CurrencyCode As String
        Private _ConversionFactor As Nullable(Of Decimal)
        Private _TraceInfo As String
        Private _CurrencyAmount As Nullable(Of Decimal)

        ''' <summary>
        ''' Leaves every field at its default, which is Nothing for both Nullable(Of T) and String.
        ''' A record built this way reports HasValue = False for every number, date, Guid and
        ''' Boolean until a setter runs, including properties whose columns are marked
        ''' AllowDbNull:=False.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes 38 positional parameters in the same order as the field declarations. Many
        ''' neighbours share Nullable(Of Integer), such as transactionnumber, batchnumber and
        ''' contratransactionnumber, so swapping two arguments still compiles and silently stores
        ''' values under the wrong columns. Named arguments keep calls readable. Arguments are
        ''' stored exactly as given, with no checks.
        ''' </summary>
        Public Sub New(ByVal ledgerid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal tokennumber As String, ByVal transactionnumber As Nullable(Of Integer), ByVal batchnumber As Nullable(Of Integer), ByVal contratransactionnumber As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByVal transactiontype As Nullable(Of Integer), ByVal modeoftransactioncode As Nullable(Of Integer), ByVal descriptioncode As Nullable(Of Integer), ByVal remarks As String, ByVal chequenumber As String, ByVal chequedate As Nullable(Of DateTime), ByVal chequepaidto As String, ByVal accountheadid As Nullable(Of Integer), ByVal transactionamount As Nullable(Of Decimal), ByVal balance As Nullable(Of Decimal), ByVal cashierid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal baseaccountheadid As Nullable(Of Integer), ByVal slipnumber As String, ByVal createdby As Nullable(Of Integer), _
                       ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal source As Nullable(Of Integer), ByVal instrumenttypeid As Nullable(Of Integer), ByVal instrumentid As Nullable(Of Integer), ByVal otherreceivableid As Nullable(Of Integer), ByVal guid As Nullable(Of Guid), ByVal row_id As Nullable(Of Integer), ByVal isnullifycontra As Nullable(Of Boolean), ByVal currencycode As String, ByVal conversionfactor As Nullable(Of Decimal), ByVal traceinfo As String, ByVal currencyamount As Nullable(Of Decimal))
            ' Each line writes the backing field directly rather than going through the property.
            ' A derived class that overrides a setter therefore does not see constructor arguments
            ' pass through its override.
            _LedgerId = ledgerid
            _AccountId = accountid
            _TokenNumber = tokennumber
            _TransactionNumber = transactionnumber
            _BatchNumber = batchnumber
            _ContraTransactionNumber = contratransactionnumber
            _TransactionDate = transactiondate
            _TransactionType = transactiontype
            _ModeOfTransactionCode = modeoftransactioncode
            _DescriptionCode = descriptioncode
            _Remarks = remarks
            _ChequeNumber = chequenumber
            _ChequeDate = chequedate
            _ChequePaidTo = chequepaidto
            _AccountHeadId = accountheadid
            _TransactionAmount = transactionamount
            _Balance = balance
            _CashierId = cashierid
            _OrgElementId = orgelementid
            _EnteredBy = enteredby
            _PassedBy = passedby
            _BaseAccountHeadId = baseaccountheadid
            _SlipNumber = slipnumber
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _Source = source
            _InstrumentTypeId = instrumenttypeid
            _InstrumentId = instrumentid
            _OtherReceivableId = otherreceivableid
            Me._GUID = guid
            _Row_Id = row_id
            _isNullifyContra = isnullifycontra
            _CurrencyCode = currencycode
            _ConversionFactor = conversionfactor
            _TraceInfo = traceinfo
            _CurrencyAmount = currencyamount
        End Sub

        ''' <summary>
        ''' The attribute flags this column as IsPrimaryKey, IsIdentity, IsAutoIncrement and
        ''' IsReadOnly with AllowDbNull:=False, while IsKey is False. ColumnOrdinal is 0 here, as on
        ''' every property in the class, so ordinals do not separate one column from another. The
        ''' setter is public and accepts any value, including Nothing, and the read-only flag exists
        ''' only as metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LedgerId() As Nullable(Of Integer)
            Get
                Return _LedgerId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LedgerId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute records AllowDbNull:=True, so Nothing here agrees with the column
        ''' metadata, unlike LedgerId or AccountHeadId.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' ColumnSize:=12 on a varchar column gives room for 12 characters. The setter neither
        ''' trims nor checks length, so a 13-character token is kept whole in the field even though
        ''' the column is one character short.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="TokenNumber", ColumnOrdinal:=0, ColumnSize:=12, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property TokenNumber() As String
            Get
                Return _TokenNumber
            End Get
            Set(ByVal value As String)
                _TokenNumber = value
            End Set
        End Property

        ''' <summary>
        ''' This is a nullable int. It has no rule tying it to BatchNumber or
        ''' ContraTransactionNumber, even though all three share the same type and sit next to each
        ''' other in the constructor.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionNumber() As Nullable(Of Integer)
            Get
                Return _TransactionNumber
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _TransactionNumber = value
            End Set
        End Property

        ''' <summary>
        ''' This is an independent nullable int. Its only link to the other numbers is the position
        ''' of its constructor parameter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BatchNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BatchNumber() As Nullable(Of Integer)
            Get
                Return _BatchNumber
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _BatchNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class relates this value to TransactionNumber or to isNullifyContra. Any
        ''' pairing between them is up to callers.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ContraTransactionNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ContraTransactionNumber() As Nullable(Of Integer)
            Get
                Return _ContraTransactionNumber
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ContraTransactionNumber = value
            End Set
        End Property

        ''' <summary>
        ''' The datetime column is recorded with precision 23 and scale 3. SQL Server datetime
        ''' stores time in steps of .000, .003 or .007 seconds, so a value written from here may
        ''' read back a few milliseconds different. DateTime.MinValue also falls below the range
        ''' datetime accepts.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _TransactionDate = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull:=False, yet the property type is nullable. A record holding Nothing here
        ''' disagrees with its own column metadata, and no code in this class notices.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionType() As Nullable(Of Integer)
            Get
                Return _TransactionType
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _TransactionType = value
            End Set
        End Property

        ''' <summary>
        ''' This follows the same non-null int pattern as TransactionType. The property still
        ''' accepts Nothing, so callers must supply a value themselves.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ModeOfTransactionCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ModeOfTransactionCode() As Nullable(Of Integer)
            Get
                Return _ModeOfTransactionCode
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ModeOfTransactionCode = value
            End Set
        End Property

        ''' <summary>
        ''' The column is marked non-null int, but the setter does not check for Nothing. An unset
        ''' DescriptionCode therefore leaves the record inconsistent with its metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DescriptionCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DescriptionCode() As Nullable(Of Integer)
            Get
                Return _DescriptionCode
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _DescriptionCode = value
            End Set
        End Property

        ''' <summary>
        ''' Gives varchar room for 1000 characters, the same as TraceInfo. Longer strings are held
        ''' whole in the field with no trimming.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as a String rather than a number, so a value such as "000123" keeps its leading
        ''' zeros. The column allows 15 characters.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ChequeNumber", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ChequeNumber() As String
            Get
                Return _ChequeNumber
            End Get
            Set(ByVal value As String)
                _ChequeNumber = value
            End Set
        End Property

        ''' <summary>
        ''' This nullable datetime is independent of TransactionDate. No check compares the two
        ''' dates or requires one whenever ChequeNumber is set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ChequeDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ChequeDate() As Nullable(Of DateTime)
            Get
                Return _ChequeDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ChequeDate = value
            End Set
        End Property

        ''' <summary>
        ''' Gives varchar room for 100 characters. Nothing here checks it against ChequeNumber or
        ''' ChequeDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ChequePaidTo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ChequePaidTo() As String
            Get
                Return _ChequePaidTo
            End Get
            Set(ByVal value As String)
                _ChequePaidTo = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull:=False. This value is kept separate from BaseAccountHeadId, and no rule here
        ''' makes them equal or different.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _AccountHeadId = value
            End Set
        End Property

        ''' <summary>
        ''' The money column maps to SqlMoney, which keeps four fractional digits within a range of
        ''' about plus or minus 922 trillion. Decimal can hold more, so a value like 12.34567 has
        ''' one fractional digit more than the column keeps. The column is marked non-null.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
            Get
                Return _TransactionAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TransactionAmount = value
            End Set
        End Property

        ''' <summary>
        ''' This is a non-null money column like TransactionAmount. The value is stored as given and
        ''' never computed here from amounts on this or other records.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Balance() As Nullable(Of Decimal)
            Get
                Return _Balance
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _Balance = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute records AllowDbNull:=True, so Nothing is acceptable here, unlike EnteredBy
        ''' and PassedBy.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierId() As Nullable(Of Integer)
            Get
                Return _CashierId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CashierId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute marks this int column AllowDbNull:=False. The property type still admits
        ''' Nothing, so a missing value reaches whatever code consumes this record.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _OrgElementId = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a non-null int. No code in this class sets it automatically; it holds only
        ''' what a caller or the full constructor supplies.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EnteredBy() As Nullable(Of Integer)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _EnteredBy = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a non-null int like EnteredBy. No check here requires the two to differ or
        ''' both to be set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassedBy() As Nullable(Of Integer)
            Get
                Return _PassedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PassedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a non-null int stored independently of AccountHeadId. Both properties take
        ''' any Nullable(Of Integer), Nothing included.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BaseAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BaseAccountHeadId() As Nullable(Of Integer)
            Get
                Return _BaseAccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _BaseAccountHeadId = value
            End Set
        End Property

        ''' <summary>
        ''' Has the same 12-character varchar size as TokenNumber. Length is not checked in the
        ''' setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="SlipNumber", ColumnOrdinal:=0, ColumnSize:=12, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property SlipNumber() As String
            Get
                Return _SlipNumber
            End Get
            Set(ByVal value As String)
                _SlipNumber = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a nullable int. No member stamps it during construction or update, so it
        ''' holds only what a caller assigns.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other datetime columns, this one rounds to SQL Server datetime steps. It
        ''' remains Nothing unless a caller sets it, with no automatic timestamp.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' The column is nullable. It is not updated when other properties change, because every
        ''' setter here only stores its own field.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The column is nullable. No setter in this class touches it, so editing other properties
        ''' leaves this value unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Source is the only property whose attribute sets HasDefaultValue:=True, with
        ''' DefaultValue:=0. The backing field still starts as Nothing, so a freshly built record
        ''' reads Nothing here, not 0. The default exists only in the metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Source", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Source() As Nullable(Of Integer)
            Get
                Return _Source
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Source = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a nullable int with no link enforced to InstrumentId. Either may be set
        ''' without the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InstrumentTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InstrumentTypeId() As Nullable(Of Integer)
            Get
                Return _InstrumentTypeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _InstrumentTypeId = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a nullable int. It is stored independently of InstrumentTypeId,
        ''' ChequeNumber and the other instrument-like fields.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InstrumentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InstrumentId() As Nullable(Of Integer)
            Get
                Return _InstrumentId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _InstrumentId = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a nullable int with no key or foreign-key flags in its attribute
        ''' (IsForeignKey:=False, FkTableName:=Nothing).
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OtherReceivableId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OtherReceivableId() As Nullable(Of Integer)
            Get
                Return _OtherReceivableId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _OtherReceivableId = value
            End Set
        End Property

        ''' <summary>
        ''' The column type is uniqueidentifier with ColumnSize:=16, matching the 16 bytes of a
        ''' Guid. The Me. qualifier in the getter and setter reads and writes the same private field
        ''' as elsewhere.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Guid, ColumnDescription:="", ColumnName:="GUID", ColumnOrdinal:=0, ColumnSize:=16, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Guid), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid), CoreDbType:="uniqueidentifier")> _
        Public Overridable Property GUID() As Nullable(Of Guid)
            Get
                Return Me._GUID
            End Get
            Set(ByVal value As Nullable(Of Guid))
                Me._GUID = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a plain nullable int. Unlike LedgerId, its attribute carries no identity,
        ''' auto-increment, key or read-only flag.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Row_Id", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Row_Id() As Nullable(Of Integer)
            Get
                Return _Row_Id
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Row_Id = value
            End Set
        End Property

        ''' <summary>
        ''' A VB If statement treats a Nothing Nullable(Of Boolean) as not true. Code that must tell
        ''' Nothing apart from False should test HasValue first.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="isNullifyContra", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property isNullifyContra() As Nullable(Of Boolean)
            Get
                Return _isNullifyContra
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _isNullifyContra = value
            End Set
        End Property

        ''' <summary>
        ''' Gives varchar room for 50 characters. The value is held as given, with no case change or
        ''' trimming.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="CurrencyCode", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property CurrencyCode() As String
            Get
                Return _CurrencyCode
            End Get
            Set(ByVal value As String)
                _CurrencyCode = value
            End Set
        End Property

        ''' <summary>
        ''' The decimal column is recorded with precision 38 and scale 10, so 28 digits before the
        ''' point and 10 after. 0.0123456789 fits exactly, while 0.01234567891 has one fractional
        ''' digit too many. ColumnSize:=17 is the storage size for 38-digit decimals.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ConversionFactor", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=38, NumericScale:=10, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
        Public Overridable Property ConversionFactor() As Nullable(Of Decimal)
            Get
                Return _ConversionFactor
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _ConversionFactor = value
            End Set
        End Property

        ''' <summary>
        ''' Gives varchar room for 1000 characters, matching Remarks. Nothing appends to or builds
        ''' this string here; it is stored as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="TraceInfo", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property TraceInfo() As String
            Get
                Return _TraceInfo
            End Get
            Set(ByVal value As String)
                _TraceInfo = value
            End Set
        End Property

        ''' <summary>
        ''' The column is a nullable money column holding four fractional digits. The value is not
        ''' computed from TransactionAmount and ConversionFactor; the class keeps all three exactly
        ''' as supplied.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="CurrencyAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property CurrencyAmount() As Nullable(Of Decimal)
            Get
                Return _CurrencyAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _CurrencyAmount = value
            End Set
        End Property

    End Class

End Namespace
