' Holds one ledger entry as a plain data object with seventeen nullable values, each kept in a
' private field and exposed through an Overridable property whose getter and setter only read and
' write that field. Each property carries an AdDbColumnInfoAttribute that records the column it
' maps to: its name, DbType, size, nullability, key flags and foreign-key target. The class never
' reads these attributes and validates nothing, so rules stated there, such as non-null columns or
' maximum string lengths, are not enforced by the object itself. An instance can be built empty
' and filled through its properties, or filled in one call through the seventeen-argument
' constructor, and both paths end in the same field state.
Namespace Model
''' <summary>
''' Every value type here is wrapped as Nullable, so each field has a "no value" state, Nothing,
''' distinct from zero, False or MinValue. Callers must check HasValue, or compare with Nothing,
''' before reading .Value, or an InvalidOperationException follows.
''' </summary>
Public Class re_OLedger


        ''' <summary>
        ''' Backing field for the identity key; it stays Nothing on a new instance until something
        ''' assigns the key.
        ''' </summary>
        Private _OLedgerId As Integer?
        Private _TransactionDate As DateTime?
        Private _AccountId As Integer?
        Private _TransactionModeId As Integer?
        Private _TransactionTypeId As Integer?
        ''' <summary>
        ''' Reference-typed fields (this one and _Narration) default to Nothing, not to an empty
        ''' string, so callers must tell the two apart.
        ''' </summary>
        Private _InstrumentNumber As String
        Private _InstrumentDate As DateTime?
        Private _Narration As String
        ''' <summary>
        ''' Decimal? holds the amount exactly; the attribute maps it to a money column, but no
        ''' rounding or scale limit is applied here.
        ''' </summary>
        Private _TransactionAmount As Decimal?
        ''' <summary>
        ''' Three-state flag: True, False or Nothing; nothing in this class ties it to
        ''' _ReconciliationDate, so the two can disagree.
        ''' </summary>
        Private _IsReconciled As Boolean?
        Private _ReconciliationDate As DateTime?
        ''' <summary>
        ''' Optional link to another ledger row; Nothing means no link, unlike _AccountId, whose
        ''' column is declared non-null.
        ''' </summary>
        Private _TLedgerId As Integer?
        Private _ProcessTypeId As Integer?
        Private _CreatedBy As Integer?
        Private _CreatedOn As DateTime?
        Private _LastModifiedBy As Integer?
        Private _LastModifiedOn As DateTime?

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its default, Nothing, for both the Nullable value fields and the
    ''' strings, so a new instance carries no key, date or amount until its properties are set.
    ''' </summary>
    Public Sub New()
        
    End Sub
    
    ''' <summary>
    ''' Arguments are positional and many share the type Integer? or Date?, so swapping two of them,
    ''' say accountid and transactionmodeid, compiles without error and stores each value under the
    ''' wrong column. Date? and DateTime? are the same type in Visual Basic, so the parameters match
    ''' the fields exactly.
    ''' </summary>
    Public Sub New(ByVal oledgerid As Integer?, ByVal transactiondate As Date?, ByVal accountid As Integer?, ByVal transactionmodeid As Integer?, ByVal transactiontypeid As Integer?, ByVal instrumentnumber As String, ByVal instrumentdate As Date?, ByVal narration As String, ByVal transactionamount As Decimal?, ByVal isreconciled As Boolean?, ByVal reconciliationdate As Date?, ByVal tledgerid As Integer?, ByVal processtypeid As Integer?, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
        ' Each assignment copies one argument straight into its field with no checks; a Nothing
        ' argument leaves that field empty, even for columns the attributes mark as not allowing
        ' nulls.
        Me._OLedgerId = oledgerid
        Me._TransactionDate = transactiondate
        Me._AccountId = accountid
        Me._TransactionModeId = transactionmodeid
        Me._TransactionTypeId = transactiontypeid
        Me._InstrumentNumber = instrumentnumber
        Me._InstrumentDate = instrumentdate
        Me._Narration = narration
        Me._TransactionAmount = transactionamount
        Me._IsReconciled = isreconciled
        Me._ReconciliationDate = reconciliationdate
        Me._TLedgerId = tledgerid
        Me._ProcessTypeId = processtypeid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region
#Region "Public Properties"

    ''' <summary>
    ''' Marked primary key, identity, auto-increment and read-only in the metadata, yet the property
    ''' still has a public setter, so the read-only flag describes the column only and does not stop
    ''' code from assigning the key.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property OLedgerId() As Integer?
            Get
                Return _OLedgerId
            End Get
            Set(value As Integer?)
                ' Any value is accepted, including Nothing or a negative number; the identity rule
                ' lives only in the attribute above.
                _OLedgerId = value
            End Set
        End Property
    ''' <summary>
    ''' Declared non-null in the metadata, but the property type is DateTime?, so an object can
    ''' still hold Nothing here; whatever writes the row has to supply the value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Date of Transaction", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property TransactionDate() As DateTime?
            Get
                ' Returns the stored Nullable as is; reading .Value on it while it is Nothing
                ' throws.
                Return _TransactionDate
            End Get
            Set(value As DateTime?)
                _TransactionDate = value
            End Set
        End Property
    ''' <summary>
    ''' Declared a non-null foreign key to the AccountId column of re_Account; the object does not
    ''' check that the referenced account exists.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="re_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AccountId() As Integer?
            Get
                Return _AccountId
            End Get
            Set(value As Integer?)
                _AccountId = value
            End Set
        End Property
    ''' <summary>
    ''' Declared non-null, with no foreign-key target in the metadata, so the class puts no range or
    ''' lookup constraint on the number stored here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionModeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property TransactionModeId() As Integer?
            Get
                Return _TransactionModeId
            End Get
            Set(value As Integer?)
                _TransactionModeId = value
            End Set
        End Property
    ''' <summary>
    ''' Same shape as TransactionModeId: a non-null int column with no foreign key declared, and no
    ''' check on the value in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property TransactionTypeId() As Integer?
            Get
                Return _TransactionTypeId
            End Get
            Set(value As Integer?)
                _TransactionTypeId = value
            End Set
        End Property
    ''' <summary>
    ''' Metadata gives a varchar column of size 50 that allows nulls; the setter does not trim or
    ''' truncate, so a longer string stays whole in the object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="Instrument Number", ColumnName:="InstrumentNumber", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property InstrumentNumber() As String
            Get
                Return _InstrumentNumber
            End Get
            Set(value As String)
                _InstrumentNumber = value
            End Set
        End Property
    ''' <summary>
    ''' Nullable both in the metadata and in the property; no rule here relates it to
    ''' TransactionDate.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="Instrument Date", ColumnName:="InstrumentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property InstrumentDate() As DateTime?
            Get
                Return _InstrumentDate
            End Get
            Set(value As DateTime?)
                _InstrumentDate = value
            End Set
        End Property
    ''' <summary>
    ''' Metadata gives a varchar column of size 4000 that allows nulls; as with InstrumentNumber,
    ''' the length limit is not enforced by the setter.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="Narration", ColumnName:="Narration", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Narration() As String
            Get
                Return _Narration
            End Get
            Set(value As String)
                _Narration = value
            End Set
        End Property
    ''' <summary>
    ''' Mapped to a money column through SqlMoney and allowed to be null; the sign and the number of
    ''' decimal places are kept exactly as assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="Transaction Amount", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
    Public Overridable Property TransactionAmount() As Decimal?
            Get
                Return _TransactionAmount
            End Get
            Set(value As Decimal?)
                _TransactionAmount = value
            End Set
        End Property
    ''' <summary>
    ''' Mapped to a bit column that allows nulls, which is why the property is Boolean? rather than
    ''' Boolean.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsReconciled", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
    Public Overridable Property IsReconciled() As Boolean?
            Get
                Return _IsReconciled
            End Get
            Set(value As Boolean?)
                _IsReconciled = value
            End Set
        End Property
    ''' <summary>
    ''' Allowed to be null and set independently of IsReconciled, so callers that need both values
    ''' to match must set them together.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ReconciliationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property ReconciliationDate() As DateTime?
            Get
                Return _ReconciliationDate
            End Get
            Set(value As DateTime?)
                _ReconciliationDate = value
            End Set
        End Property
    ''' <summary>
    ''' Nullable foreign key to the TLedgerId column of re_TLedger; Nothing leaves the entry
    ''' unlinked.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TLedgerId", FkTableName:="re_TLedger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property TLedgerId() As Integer?
            Get
                Return _TLedgerId
            End Get
            Set(value As Integer?)
                _TLedgerId = value
            End Set
        End Property
    ''' <summary>
    ''' Nullable int column with no foreign key declared; the setter stores any value unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ProcessTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property ProcessTypeId() As Integer?
            Get
                Return _ProcessTypeId
            End Get
            Set(value As Integer?)
                _ProcessTypeId = value
            End Set
        End Property
    ''' <summary>
    ''' One of four audit columns; nothing in this class fills them automatically, so the caller
    ''' must set them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(value As Integer?)
                _CreatedBy = value
            End Set
        End Property
    ''' <summary>
    ''' Holds whatever DateTime is assigned, with no time-zone conversion or rounding applied in
    ''' this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(value As DateTime?)
                _CreatedOn = value
            End Set
        End Property
    ''' <summary>
    ''' Like CreatedBy, a nullable int with no foreign key declared in the metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property
    ''' <summary>
    ''' Last audit column; it is not refreshed when the other properties change, so the caller
    ''' updates it after edits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(value As DateTime?)
                ' Plain assignment like the other setters; being Overridable, a subclass may add
                ' behaviour here without changing the backing field.
                _LastModifiedOn = value
            End Set
        End Property

#End Region

End Class
End Namespace
