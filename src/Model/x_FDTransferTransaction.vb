' Holds the values of one transaction row whose attributes link it to the x_FDTransfer table. The
' class is a plain data carrier with no logic of its own. Each of the twenty values sits in a
' private field and is exposed through an Overridable property whose getter and setter pass it
' through unchanged. Every property carries an AdDbColumnInfo attribute recording its column name,
' SQL type, size, nullability and key or foreign-key facts. Callers fill an instance either
' through the twenty-argument constructor or by setting properties after the empty constructor; no
' call order is required and nothing is validated.
Option Strict On
Option Explicit On 
Option Infer Off

#Region " Namespaces "
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region
Namespace Model
    ''' <summary>
    ''' All integer, decimal, boolean and date fields are Nullable, so "not set" (Nothing) stays
    ''' distinct from a real zero, False or date. For example, an amount of 0 has HasValue True,
    ''' while an amount never assigned has HasValue False.
    ''' </summary>
    Public Class x_FDTransferTransaction
#Region "Class Level Variable Declarations"
        ''' <summary>
        ''' Backing field for the row key; stays Nothing until a caller or the constructor supplies
        ''' it.
        ''' </summary>
        Private _FDTransferTransactionId As System.Nullable(Of Integer)
        Private _FDTransferId As System.Nullable(Of Integer)
        Private _AccountId As System.Nullable(Of Integer)
        Private _TransactionType As System.Nullable(Of Integer)
        Private _TransactionAmount As System.Nullable(Of Decimal)
        Private _ModeOfTransactionCode As System.Nullable(Of Integer)
        Private _TransactionDescriptionId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Remarks is the only reference-typed field; like the Nullable fields, it starts as
        ''' Nothing rather than an empty string.
        ''' </summary>
        Private _Remarks As String
        Private _EnteredBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' A Nullable Boolean has three states (Nothing, True, False), so code reading it must
        ''' handle the unset case separately from False.
        ''' </summary>
        Private _PassFlag As System.Nullable(Of Boolean)
        Private _OrgElementId As System.Nullable(Of Integer)
        Private _AccountHeadId As System.Nullable(Of Integer)
        Private _CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Date fields are Nullable(Of Date), so an unset timestamp is Nothing rather than
        ''' Date.MinValue.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of Date)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)
        Private _TokenNumber As System.Nullable(Of Integer)
        Private _IsHostAccount As System.Nullable(Of Boolean)
        Private _EntryGroup As System.Nullable(Of Integer)
        Private _BaseAccountHeadId As System.Nullable(Of Integer)
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Non Parameterized Constructor
        ''' </summary>
        Public Sub New()
            ' Leaves every field at Nothing; the caller must set each value that a non-null column
            ' needs before the object is used for a write.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Takes one argument per field, in the same order as the field declarations. Because every
        ''' argument shares a Nullable or String type with its neighbours, swapping two arguments of
        ''' the same type still compiles. For example, passing an account id where the transfer id
        ''' is expected raises no error.
        ''' </summary>
        Public Sub New(ByVal fdtransfertransactionid As System.Nullable(Of Integer), ByVal fdtransferid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal transactiontype As System.Nullable(Of Integer), ByVal transactionamount As System.Nullable(Of Decimal), ByVal modeoftransactioncode As System.Nullable(Of Integer), ByVal transactiondescriptionid As System.Nullable(Of Integer), ByVal remarks As String, ByVal enteredby As System.Nullable(Of Integer), ByVal passflag As System.Nullable(Of Boolean), ByVal orgelementid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal tokennumber As System.Nullable(Of Integer), ByVal ishostaccount As System.Nullable(Of Boolean), ByVal entrygroup As System.Nullable(Of Integer), ByVal baseaccountheadid As System.Nullable(Of Integer))
            ' The constructor writes the backing fields directly rather than going through the
            ' properties. As a result, a subclass that overrides a property setter does not see
            ' these initial values pass through its override.
            _FDTransferTransactionId = fdtransfertransactionid
            _FDTransferId = fdtransferid
            _AccountId = accountid
            _TransactionType = transactiontype
            _TransactionAmount = transactionamount
            _ModeOfTransactionCode = modeoftransactioncode
            _TransactionDescriptionId = transactiondescriptionid
            ' The remarks string is stored as given, with no trimming and no length check.
            _Remarks = remarks
            _EnteredBy = enteredby
            _PassFlag = passflag
            _OrgElementId = orgelementid
            _AccountHeadId = accountheadid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _TokenNumber = tokennumber
            _IsHostAccount = ishostaccount
            _EntryGroup = entrygroup
            ' BaseAccountHeadId is the last argument. The constructor leaves no field unassigned,
            ' so each of the twenty values comes from the caller, even when that value is Nothing.
            _BaseAccountHeadId = baseaccountheadid
        End Sub
#End Region

#Region "Public Properties"
        ''' <summary>
        ''' The attribute marks this as the primary key with IsIdentity, IsAutoIncrement and
        ''' IsReadOnly set to True, yet the property keeps a public setter. The read-only flag is
        ''' only recorded here; nothing in this class stops a caller from assigning a value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FDTransferTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property FDTransferTransactionId() As System.Nullable(Of Integer)
            Get
                ' Returns Nothing for an instance that has not yet been given a key.
                Return _FDTransferTransactionId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _FDTransferTransactionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null and a foreign key to x_FDTransfer.FDTransferId. The Nullable type
        ''' still accepts Nothing, so whether a value is present is not checked by this class.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FDTransferId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="FDTransferId", FkTableName:="x_FDTransfer", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property FDTransferId() As System.Nullable(Of Integer)
            Get
                Return _FDTransferId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _FDTransferId = Value
            End Set
        End Property

        ''' <summary>
        ''' AccountId is one of the few columns declared nullable (AllowDbNull:=True) that also
        ''' carries a foreign key, here to b_Account.AccountId. Leaving it Nothing is therefore
        ''' consistent with its declared column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' TransactionType is a plain non-null int with no foreign key in its attribute. Any
        ''' Integer value, including negative numbers, is accepted by the setter.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionType() As System.Nullable(Of Integer)
            Get
                Return _TransactionType
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _TransactionType = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is declared as the SQL money type with precision 19 and the provider type
        ''' SqlMoney, while the property is a .NET Decimal. A Decimal can hold more fractional
        ''' digits than money keeps, which is four places; 10.12345, for example, has five.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
            Get
                ' Returns the amount exactly as it was last set, with no rounding applied by the
                ' getter.
                Return _TransactionAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _TransactionAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' The only attribute in the class with HasDefaultValue:=True, recording a DefaultValue of
        ''' 63. It is also a foreign key to b_Code.CodeId. The field itself does not start at that
        ''' default: a new instance still holds Nothing here until it is set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ModeOfTransactionCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=63, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of Integer)
            Get
                Return _ModeOfTransactionCode
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ModeOfTransactionCode = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null and a foreign key to
        ''' x_TransactionDescription.TransactionDescriptionId.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TransactionDescriptionId", FkTableName:="x_TransactionDescription", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Integer)
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _TransactionDescriptionId = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is declared as varchar with ColumnSize 100, while a .NET String has no such
        ''' limit. A 150-character remark, for example, is longer than the declared column, and this
        ''' setter does not check or shorten it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' EnteredBy is declared non-null but, unlike the audit columns further down, it is
        ''' required. It carries no foreign key in its attribute.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _EnteredBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a non-null bit column, yet the property can hold Nothing. A value of Nothing
        ''' is therefore a third state that the declared column does not allow.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property PassFlag() As System.Nullable(Of Boolean)
            Get
                Return _PassFlag
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _PassFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null and a foreign key to g_OrgElement.OrgElementId.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _OrgElementId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null and a foreign key to g_AccountHead.AccountHeadId. BaseAccountHeadId
        ''' further down references the same table and column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' The four audit values (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) are all
        ''' declared nullable. Nothing in this class fills them automatically; they hold only what a
        ''' caller assigns.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The column type is SQL Server datetime, with a recorded precision of 23 and scale 3.
        ''' That type keeps only about three milliseconds of resolution and accepts a narrower range
        ''' than .NET Date, so Date.MinValue falls outside it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                ' Returns Nothing when no creation time has been assigned, rather than a default
                ' date.
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Same shape as CreatedBy: a nullable int with no foreign key recorded.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared with the same datetime metadata as CreatedOn, so the same precision and range
        ''' limits apply.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' TokenNumber is a nullable int with no uniqueness or key flag in its attribute. Two
        ''' instances holding the same token number are not prevented here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TokenNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TokenNumber() As System.Nullable(Of Integer)
            Get
                Return _TokenNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _TokenNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable bit column, so all three states (Nothing, True, False) fit the
        ''' declared column, unlike PassFlag.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsHostAccount", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property IsHostAccount() As System.Nullable(Of Boolean)
            Get
                Return _IsHostAccount
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _IsHostAccount = Value
            End Set
        End Property

        ''' <summary>
        ''' EntryGroup is a nullable int with no key or foreign-key flag. Any grouping of rows by
        ''' this value depends on callers assigning matching numbers.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EntryGroup", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EntryGroup() As System.Nullable(Of Integer)
            Get
                Return _EntryGroup
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _EntryGroup = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable, and a foreign key to g_AccountHead.AccountHeadId, the same target as
        ''' AccountHeadId. Unlike that property, this one may be left as Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BaseAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BaseAccountHeadId() As System.Nullable(Of Integer)
            Get
                Return _BaseAccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Like every other setter here, it stores the value with no comparison to
                ' AccountHeadId and no change notification.
                _BaseAccountHeadId = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
