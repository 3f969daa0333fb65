' Holds one row of the x_DeletedTransaction table as a plain in-memory object. It has twenty-five
' private nullable fields, and each is exposed through a pass-through property whose
' AdDbColumnInfoAttribute describes the matching database column: name, DbType, size, nullability,
' key and foreign-key links. Values come in through the full constructor, which writes every field
' directly in declaration order, or through the empty constructor followed by property setters,
' and they go out through the getters. No member here validates, trims or converts a value, so the
' limits recorded in the attributes are not enforced by this class. The class holds no shared
' state and needs no particular call order.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports AdDataAccessComponent

Namespace Model

    Public Class x_DeletedTransaction

#Region " Field Declarations "
        ''' <summary>
        ''' Row key according to its property's metadata. Like every field here, it starts as
        ''' Nothing (HasValue False) until a constructor argument or setter assigns it.
        ''' </summary>
        Private _DeletedTransactionId As System.Nullable(Of Int32)
        ''' <summary>
        ''' Kept separate from _DeletedTransactionId. Its metadata marks it as neither unique nor a
        ''' key, so as far as this class is concerned several objects may carry the same
        ''' TransactionId.
        ''' </summary>
        Private _TransactionId As System.Nullable(Of Int32)
        Private _AccountId As System.Nullable(Of Int32)
        Private _TokenNumber As System.Nullable(Of Int32)
        ''' <summary>
        ''' Dates are Nullable(Of DateTime) so that an unset date stays distinct from
        ''' DateTime.MinValue rather than silently becoming it.
        ''' </summary>
        Private _TransactionDate As System.Nullable(Of DateTime)
        Private _TransactionType As System.Nullable(Of Int32)
        ''' <summary>
        ''' Decimal mirrors the SQL money column. Being Nullable, an amount that was never set stays
        ''' distinct from a real amount of 0.
        ''' </summary>
        Private _TransactionAmount As System.Nullable(Of Decimal)
        Private _ModeOfTransactionCode As System.Nullable(Of Int32)
        Private _TransactionDescriptionId As System.Nullable(Of Int32)
        ''' <summary>
        ''' String fields are plain references, so their unset state is Nothing; the parameterless
        ''' constructor leaves all four of them that way.
        ''' </summary>
        Private _Remarks As String
        Private _EnteredBy As System.Nullable(Of Int32)
        Private _UserName As String
        ''' <summary>
        ''' Held as an Int32 rather than a Boolean, and nothing in the class restricts which
        ''' integers it may contain.
        ''' </summary>
        Private _PassFlag As System.Nullable(Of Int32)
        Private _ContraTransactionNumber As System.Nullable(Of Int32)
        Private _ChequeNumber As String
        Private _ChequeDate As System.Nullable(Of DateTime)
        Private _ChequePaidTo As String
        ''' <summary>
        ''' Together with _AccountId and _AccountHeadId, this is one of the three fields whose
        ''' property metadata records a foreign key.
        ''' </summary>
        Private _OrgElementId As System.Nullable(Of Int32)
        Private _AccountHeadId As System.Nullable(Of Int32)
        Private _CashierId As System.Nullable(Of Int32)
        ''' <summary>
        ''' The audit fields (_CreatedBy through _LastModifiedOn) are ordinary values. Nothing in
        ''' this class stamps them automatically when the object is built or changed.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Keeps the lowercase spelling of its column name, and the property slipnumber uses the
        ''' same spelling.
        ''' </summary>
        Private _slipnumber As System.Nullable(Of Int32)
#End Region

#Region " Constructors "
        ''' <summary>
        ''' Leaves every field at its default of Nothing, which suits code that sets only some
        ''' properties. For example, New x_DeletedTransaction With {.TransactionId = 5,
        ''' .TransactionAmount = 100D} leaves the other 23 fields Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parameters are positional and follow field declaration order. Most share the type
        ''' Nullable(Of Int32), so swapping two of them (say transactionid and accountid) still
        ''' compiles and silently stores each value in the other's field. Any argument may be
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal deletedtransactionid As System.Nullable(Of Int32), ByVal transactionid As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal tokennumber As System.Nullable(Of Int32), ByVal transactiondate As System.Nullable(Of DateTime), ByVal transactiontype As System.Nullable(Of Int32), ByVal transactionamount As System.Nullable(Of Decimal), ByVal modeoftransactioncode As System.Nullable(Of Int32), ByVal transactiondescriptionid As System.Nullable(Of Int32), ByVal remarks As String, ByVal enteredby As System.Nullable(Of Int32), ByVal username As String, ByVal passflag As System.Nullable(Of Int32), ByVal contratransactionnumber As System.Nullable(Of Int32), ByVal chequenumber As String, ByVal chequedate As System.Nullable(Of DateTime), ByVal chequepaidto As String, ByVal orgelementid As System.Nullable(Of Int32), ByVal accountheadid As System.Nullable(Of Int32), ByVal cashierid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal slipnumber As System.Nullable(Of Int32))
            ' Assignments go straight to the backing fields rather than through the Overridable
            ' properties. A subclass that overrides a setter therefore does not see these values
            ' pass through it during construction.
            _DeletedTransactionId = deletedtransactionid
            _TransactionId = transactionid
            _AccountId = accountid
            _TokenNumber = tokennumber
            _TransactionDate = transactiondate
            _TransactionType = transactiontype
            _TransactionAmount = transactionamount
            _ModeOfTransactionCode = modeoftransactioncode
            _TransactionDescriptionId = transactiondescriptionid
            ' Strings are stored exactly as given, with no trimming and no length check against
            ' the column sizes (100, 100, 15 and 50) declared on the string properties.
            _Remarks = remarks
            _EnteredBy = enteredby
            _UserName = username
            _PassFlag = passflag
            _ContraTransactionNumber = contratransactionnumber
            _ChequeNumber = chequenumber
            _ChequeDate = chequedate
            _ChequePaidTo = chequepaidto
            _OrgElementId = orgelementid
            _AccountHeadId = accountheadid
            _CashierId = cashierid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            ' Each parameter is assigned once. A new column needs a field, a parameter and an
            ' assignment here, placed consistently so that callers' argument order still lines up
            ' with the fields.
            _slipnumber = slipnumber
        End Sub
#End Region

#Region "Public Properties "

        ''' <summary>
        ''' Metadata marks this column as identity, auto-increment, primary key, read-only and not
        ''' nullable. The setter is still public, so code can assign a value even though the column
        ''' is described as generated.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DeletedTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DeletedTransactionId() As System.Nullable(Of Int32)
            Get
                ' Getters return the stored Nullable unchanged. Callers must test HasValue before
                ' reading .Value, which throws InvalidOperationException when no value is present.
                Return _DeletedTransactionId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                ' Setters simply overwrite the field. They do no change tracking, raise no
                ' notification and perform no comparison with the old value.
                _DeletedTransactionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Described as a non-nullable, non-unique int with no foreign key recorded. The property
        ''' still accepts Nothing, and this class does not check for it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionId() As System.Nullable(Of Int32)
            Get
                Return _TransactionId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Recorded as a nullable foreign key to AccountId in b_Account. Nothing here checks that
        ''' the referenced account exists; the value is stored as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As System.Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _AccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int with no key or foreign-key link in its metadata, so any Int32 value or
        ''' Nothing is accepted.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TokenNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TokenNumber() As System.Nullable(Of Int32)
            Get
                Return _TokenNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TokenNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to SQL datetime, described as not nullable. That SQL type covers a narrower range
        ''' than .NET DateTime and rounds to about a three-hundredth of a second, so a value outside
        ''' that range or with finer ticks cannot be stored unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _TransactionDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int. No enumeration or allowed-value list is attached, so the class accepts any
        ''' integer here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionType() As System.Nullable(Of Int32)
            Get
                Return _TransactionType
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionType = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to SQL money, which keeps four decimal places. For example, 12.3456 fits exactly,
        ''' but 12.34567 carries one digit more than the column holds. The column is described as
        ''' not nullable, while the property accepts Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
            Get
                Return _TransactionAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _TransactionAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-nullable int column. The property's Nullable type still lets it be left unset, and
        ''' nothing here supplies a default.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ModeOfTransactionCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of Int32)
            Get
                Return _ModeOfTransactionCode
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _ModeOfTransactionCode = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-nullable int with no foreign key recorded in its metadata, even though its name ends
        ''' in Id.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Int32)
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionDescriptionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to varchar(100), a non-Unicode SQL type. A .NET string longer than 100 characters,
        ''' or one containing characters outside the database code page, cannot be stored unchanged,
        ''' and this class does not check for either case.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-nullable int column. It is stored separately from UserName, and the class does not
        ''' keep the two consistent with each other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EnteredBy() As System.Nullable(Of Int32)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _EnteredBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to a varchar(100) column described as not nullable. The property still accepts
        ''' Nothing or longer text, because it does no validation.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="UserName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property UserName() As String
            Get
                Return _UserName
            End Get
            Set(ByVal Value As String)
                _UserName = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-nullable int. Because the field is Nullable, an unset flag is Nothing rather than 0.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassFlag() As System.Nullable(Of Int32)
            Get
                Return _PassFlag
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _PassFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int with no foreign key recorded, so the class does not link it to any other
        ''' transaction object.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ContraTransactionNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ContraTransactionNumber() As System.Nullable(Of Int32)
            Get
                Return _ContraTransactionNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _ContraTransactionNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to varchar(15) and is kept as text rather than a number, so leading zeros survive.
        ''' For example, "000123" stays six characters instead of becoming 123.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ChequeNumber", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ChequeNumber() As String
            Get
                Return _ChequeNumber
            End Get
            Set(ByVal Value As String)
                _ChequeNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable SQL datetime, so it has the same range and rounding limits as TransactionDate.
        ''' Nothing ties this date to ChequeNumber being set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ChequeDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ChequeDate() As System.Nullable(Of DateTime)
            Get
                Return _ChequeDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _ChequeDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to varchar(50) and is nullable. Longer text is stored in the object as is.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ChequePaidTo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ChequePaidTo() As String
            Get
                Return _ChequePaidTo
            End Get
            Set(ByVal Value As String)
                _ChequePaidTo = Value
            End Set
        End Property

        ''' <summary>
        ''' Recorded as a non-nullable foreign key to OrgElementId in g_OrgElement. The object holds
        ''' only the number and no reference to the related row.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _OrgElementId = Value
            End Set
        End Property

        ''' <summary>
        ''' Recorded as a non-nullable foreign key to AccountHeadId in g_AccountHead. Like
        ''' OrgElementId, only the key value is held.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int. Unlike AccountId, OrgElementId and AccountHeadId, its metadata records no
        ''' foreign key.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierId() As System.Nullable(Of Int32)
            Get
                Return _CashierId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _CashierId = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable audit value. The class never fills it itself, so it holds whatever the
        ''' constructor or a setter last provided.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable SQL datetime. It is not set to the current time automatically when the object
        ''' is constructed.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int, assigned only by the constructor or by this setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable SQL datetime. Changing other properties does not update it, so it reflects only
        ''' an explicit assignment.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int whose column name is spelled in lowercase, exactly as the property and its
        ''' backing field are spelled.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="slipnumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property slipnumber() As System.Nullable(Of Int32)
            Get
                Return _slipnumber
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _slipnumber = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
