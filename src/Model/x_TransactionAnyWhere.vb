Imports Pelravia.Bank.Dalc
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Common.Data


Namespace Model


    ''' <summary>
    ''' Entity for one transaction row, built on AdEntity. Each public property carries an
    ''' AdDbColumnInfoAttribute recording its column name, SQL type, size, nullability and key
    ''' flags, so a change to a property has to be matched in its attribute. Fields without a prefix
    ''' describe the debit side; fields prefixed Cr describe the credit side.
    ''' </summary>
    Public Class x_TransactionAnyWhere
        Inherits AdEntity
        ' Private variables 
        Private _TransactionAnyWhereId As Integer?
        ''' <summary>
        ''' Value fields are nullable so that "not set" stays distinct from zero or the minimum
        ''' date. A new instance holds Nothing in every field until something is assigned.
        ''' </summary>
        Private _OrgElementId As Integer?
        ''' <summary>
        ''' Backing store for AccountHeadId and the constructor's third argument. Like every backing
        ''' field in this class, it is written only by the constructor and by its own property's
        ''' setter. The getter therefore returns exactly the last value assigned, with no conversion
        ''' or lookup in between.
        ''' </summary>
        Private _AccountHeadId As Integer?
        ''' <summary>
        ''' Debit-side account, paired with _CrAccountId on the credit side. Nothing in this class
        ''' checks that this id agrees with _AccountHeadId, so any combination of the two can be
        ''' held.
        ''' </summary>
        Private _AccountId As Integer?
        ''' <summary>
        ''' Holds the full .NET Date, ticks included. Any loss of precision happens only when the
        ''' value passes through the datetime column, not when it is assigned here.
        ''' </summary>
        Private _TransactionDate As Date?
        ''' <summary>
        ''' Integer code with no enumeration or lookup table behind it in this class. Any Int32 can
        ''' be held here, including zero and negative values.
        ''' </summary>
        Private _TransactionType As Integer?
        ''' <summary>
        ''' The only amount in the record: there is no credit-side amount field. The debit and
        ''' credit halves of one instance therefore share this single value.
        ''' </summary>
        Private _TransactionAmount As Decimal?
        ''' <summary>
        ''' Debit-side description id. Its credit counterpart is _CrTransDescId, which has a shorter
        ''' name and a nullable column.
        ''' </summary>
        Private _TransactionDescriptionId As Integer?
        ''' <summary>
        ''' The instrument type, date and number are independent fields. Setting one does not
        ''' require or set the others, so an instance can carry an instrument number with no type or
        ''' date.
        ''' </summary>
        Private _InstrumentTypeId As Integer?
        Private _InstrumentDate As Date?
        ''' <summary>
        ''' Strings are reference types, so unlike the value fields they need no ? to be unset.
        ''' Nothing is their unset state.
        ''' </summary>
        Private _InstrumentNo As String
        Private _Remarks As String
        ''' <summary>
        ''' First of the audit group, which runs through _LastModifiedOn. No member of this class
        ''' fills any of these fields on construction or when another property changes, so each
        ''' stays Nothing until something assigns it.
        ''' </summary>
        Private _EnteredBy As Integer?
        ''' <summary>
        ''' Kept separate from _EnteredBy. Nothing here compares the two, so the same user id can be
        ''' stored in both.
        ''' </summary>
        Private _PassedBy As Integer?
        Private _CreatedBy As Integer?
        Private _CreatedOn As Date?
        Private _LastModifiedBy As Integer?
        ''' <summary>
        ''' No setter in this class touches this field. Changing Remarks or TransactionAmount, for
        ''' example, leaves _LastModifiedOn holding whatever it held before.
        ''' </summary>
        Private _LastModifiedOn As Date?
        ''' <summary>
        ''' Held as a plain string with no format or length check at assignment.
        ''' </summary>
        Private _TokenNo As String
        ''' <summary>
        ''' A display string kept apart from _AccountId, and neither is derived from the other. If
        ''' AccountId is reassigned, this text still shows the old account until it is assigned as
        ''' well.
        ''' </summary>
        Private _AccNoForDisplay As String
        ''' <summary>
        ''' Like _AccNoForDisplay, a separate copy of text that this class never derives from
        ''' _AccountId.
        ''' </summary>
        Private _CustName As String
        ''' <summary>
        ''' Last field before the credit block. It is the constructor's 22nd argument.
        ''' </summary>
        Private _TransactionMode As Integer?
        ''' <summary>
        ''' The credit-side fields start here. They mirror the debit-side branch, account head,
        ''' account, description, remarks, account number and customer name fields above, but with
        ''' different nullability and sizes in the column metadata.
        ''' </summary>
        Private _CrOrgElementId As Integer?
        ''' <summary>
        ''' The constructor's 24th argument. It is not tied to _CrOrgElementId, so either one can be
        ''' set without the other.
        ''' </summary>
        Private _CrAccountHeadId As Integer?
        ''' <summary>
        ''' Nothing compares this with _AccountId, so an instance can hold the same account id on
        ''' both sides.
        ''' </summary>
        Private _CrAccountId As Integer?
        ''' <summary>
        ''' Credit counterpart of _TransactionDescriptionId, stored under its own shorter column
        ''' name.
        ''' </summary>
        Private _CrTransDescId As Integer?
        ''' <summary>
        ''' Credit remarks, kept independently of _Remarks. Assigning one never copies text into the
        ''' other.
        ''' </summary>
        Private _CrRemarks As String
        Private _CrAccNoForDisplay As String
        Private _CrCustName As String
        ''' <summary>
        ''' The four TranId fields form a Dr/Cr by Ac/Ibt grid. None of them is filled from
        ''' _TransactionAnyWhereId or from one another, so each stays Nothing until assigned
        ''' directly or through the constructor.
        ''' </summary>
        Private _TranIdDrAc As Integer?
        Private _TranIdDrIbt As Integer?
        Private _TranIdCrAc As Integer?
        Private _TranIdCrIbt As Integer?
        ''' <summary>
        ''' Last field and the constructor's 34th and final argument.
        ''' </summary>
        Private _ReconsHeadId As Integer?

        ' Default Constructr 
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Parameters are assigned strictly by position, in the same order as the fields are
        ''' declared. Most of them are Integer?, so swapping two adjacent arguments still compiles.
        ''' For example, swapping accountheadid and accountid silently stores each id in the other
        ''' column. No argument is checked, and Nothing is stored even for columns whose attribute
        ''' says AllowDbNull:=False.
        ''' </summary>
        Public Sub New(ByVal transactionanywhereid As Integer?, ByVal orgelementid As Integer?, ByVal accountheadid As Integer?, ByVal accountid As Integer?, ByVal transactiondate As Date?, ByVal transactiontype As Integer?, ByVal transactionamount As Decimal?, ByVal transactiondescriptionid As Integer?, ByVal instrumenttypeid As Integer?, ByVal instrumentdate As Date?, ByVal instrumentno As String, ByVal remarks As String, ByVal enteredby As Integer?, ByVal passedby As Integer?, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, _
                       ByVal lastmodifiedon As Date?, ByVal tokenno As String, ByVal accnofordisplay As String, ByVal custname As String, ByVal transactionmode As Integer?, ByVal crorgelementid As Integer?, ByVal craccountheadid As Integer?, ByVal craccountid As Integer?, ByVal crtransdescid As Integer?, ByVal crremarks As String, ByVal craccnofordisplay As String, ByVal crcustname As String, ByVal traniddrac As Integer?, ByVal traniddribt As Integer?, ByVal tranidcrac As Integer?, ByVal tranidcribt As Integer?, ByVal reconsheadid As Integer?)
            ' The constructor assigns backing fields directly rather than going through the
            ' Overridable properties. A derived class that overrides a setter therefore does not
            ' see these initial values pass through its override.
            _TransactionAnyWhereId = transactionanywhereid
            ' Positions 2 to 4 are three consecutive Integer? parameters, so a call that lists
            ' branch, head and account in a different order still compiles.
            _OrgElementId = orgelementid
            _AccountHeadId = accountheadid
            _AccountId = accountid
            ' Position 5. A plain Date argument widens implicitly to Date?, and passing Nothing
            ' leaves the field unset.
            _TransactionDate = transactiondate
            _TransactionType = transactiontype
            ' Position 7. An integer argument such as 500 widens to Decimal? without a cast, so
            ' 500 and 500D end up as the same stored value.
            _TransactionAmount = transactionamount
            _TransactionDescriptionId = transactiondescriptionid
            _InstrumentTypeId = instrumenttypeid
            _InstrumentDate = instrumentdate
            ' instrumentno and remarks are adjacent String parameters at positions 11 and 12.
            ' Swapping them compiles, and puts the remarks text into the field whose column is 15
            ' characters wide.
            _InstrumentNo = instrumentno
            _Remarks = remarks
            ' Positions 13 to 15 (enteredby, passedby, createdby) are three consecutive Integer?
            ' parameters. A reordered call leaves each user id in the wrong audit column with no
            ' error.
            _EnteredBy = enteredby
            _PassedBy = passedby
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            ' Positions 19 to 21 are three adjacent String parameters. A call that passes the
            ' customer name where the token is expected compiles and stores each value in the
            ' other field.
            _TokenNo = tokenno
            _AccNoForDisplay = accnofordisplay
            _CustName = custname
            _TransactionMode = transactionmode
            ' The credit block starts at position 23. Positions 23 to 26 are four Integer?
            ' parameters, and positions 27 to 29 are three Strings.
            _CrOrgElementId = crorgelementid
            _CrAccountHeadId = craccountheadid
            _CrAccountId = craccountid
            _CrTransDescId = crtransdescid
            ' crremarks, craccnofordisplay and crcustname are assigned in parameter order, not by
            ' name. A caller that passes the credit name second would put it into
            ' _CrAccNoForDisplay.
            _CrRemarks = crremarks
            _CrAccNoForDisplay = craccnofordisplay
            _CrCustName = crcustname
            ' Positions 30 to 33 are four Integer? parameters. Passing a credit id where a debit
            ' id is expected compiles and swaps the Dr and Cr values.
            _TranIdDrAc = traniddrac
            _TranIdDrIbt = traniddribt
            _TranIdCrAc = tranidcrac
            _TranIdCrIbt = tranidcribt
            ' reconsheadid is the 34th and last argument, so an omitted argument earlier in the
            ' list shifts this one out of place.
            _ReconsHeadId = reconsheadid

        End Sub

#Region "public Properties"
        ''' <summary>
        ''' Primary key marked IsIdentity, IsAutoIncrement and IsReadOnly, so the database produces
        ''' its value. The property is nullable so a record that has no key yet can still be
        ''' represented.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionAnyWhereId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionAnyWhereId() As Integer?
            Get
                ' An instance built with the parameterless constructor returns Nothing here.
                ' Callers should read .Value only when HasValue is True, because .Value on an
                ' empty Integer? throws InvalidOperationException.
                Return _TransactionAnyWhereId
            End Get
            Set(ByVal Value As Integer?)
                ' This setter does not enforce IsReadOnly; any value assigned stays in the object.
                _TransactionAnyWhereId = Value

            End Set
        End Property


        ''' <summary>
        ''' Foreign key to g_OrgElement.OrgElementId, and not nullable in the metadata. The
        ''' credit-side counterpart, CrOrgElementId, is nullable and carries no foreign key flag.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As Integer?
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As Integer?)
                ' Accepts Nothing even though the column is declared not null. This class raises
                ' no error for it.
                _OrgElementId = Value

            End Set
        End Property


        ''' <summary>
        ''' Foreign key to g_AccountHead.AccountHeadId. CrAccountHeadId has no such flag and allows
        ''' null.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Integer?
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As Integer?)
                ' This setter does not check g_AccountHead. The foreign key exists only as
                ' attribute metadata in this class.
                _AccountHeadId = Value

            End Set
        End Property


        ''' <summary>
        ''' Plain int with no foreign key declared, unlike OrgElementId and AccountHeadId.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Integer?
            Get
                ' Returns Nothing until an account is assigned, even though the column metadata
                ' says AllowDbNull False.
                Return _AccountId
            End Get
            Set(ByVal Value As Integer?)
                _AccountId = Value

            End Set
        End Property


        ''' <summary>
        ''' SQL datetime cannot hold Date.MinValue and stores time only to about 1/300 of a second.
        ''' A value read back can therefore differ in its milliseconds from the one that was set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As Date?
            Get
                ' Returns the in-memory value with full tick precision. Only a value reloaded from
                ' the column shows datetime rounding.
                Return _TransactionDate
            End Get
            Set(ByVal Value As Date?)
                ' The time of day is kept as given. The setter does not truncate the value to
                ' midnight, so two dates on the same day can still compare unequal.
                _TransactionDate = Value

            End Set
        End Property


        ''' <summary>
        ''' Not null in the column metadata, although the property type still accepts Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionType() As Integer?
            Get
                Return _TransactionType
            End Get
            Set(ByVal Value As Integer?)
                ' No range or enumeration check is made, so any integer code is stored as given.
                _TransactionType = Value

            End Set
        End Property


        ''' <summary>
        ''' Maps to SQL money, which keeps four decimal places and a range of about plus or minus
        ''' 922 trillion. Decimal can hold more than that. For example, 1250.12345 loses its fifth
        ''' decimal when stored, and an amount outside the money range cannot be stored at all.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TransactionAmount() As Decimal?
            Get
                ' Nothing and zero are distinct results here. HasValue False means no amount has
                ' been assigned, while a zero amount returns 0 with HasValue True.
                Return _TransactionAmount
            End Get
            Set(ByVal Value As Decimal?)
                ' Zero and negative amounts are accepted unchanged. The setter does no rounding,
                ' so the object keeps extra decimals until the value goes through the money
                ' column.
                _TransactionAmount = Value

            End Set
        End Property


        ''' <summary>
        ''' Foreign key to x_TransactionDescription.TransactionDescriptionId. The credit side's
        ''' CrTransDescId has no foreign key flag.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TransactionDescriptionId", FkTableName:="x_TransactionDescription", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionDescriptionId() As Integer?
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal Value As Integer?)
                ' No lookup against x_TransactionDescription is made when this value is assigned.
                _TransactionDescriptionId = Value

            End Set
        End Property


        ''' <summary>
        ''' The instrument type, date and number are all nullable, so a record can be stored without
        ''' any instrument details.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="InstrumentTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InstrumentTypeId() As Integer?
            Get
                Return _InstrumentTypeId
            End Get
            Set(ByVal Value As Integer?)
                ' Any Int32 or Nothing is accepted, with no check against InstrumentDate or
                ' InstrumentNo.
                _InstrumentTypeId = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable datetime with ColumnSize 8, like the other date columns. Nothing here relates
        ''' it to TransactionDate, so an instrument dated after the transaction is held without
        ''' complaint.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="InstrumentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property InstrumentDate() As Date?
            Get
                Return _InstrumentDate
            End Get
            Set(ByVal Value As Date?)
                ' Assigning Nothing clears the instrument date without affecting the instrument
                ' type or number.
                _InstrumentDate = Value

            End Set
        End Property


        ''' <summary>
        ''' varchar(15). The setter accepts a string of any length, but more than 15 characters do
        ''' not fit the column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="InstrumentNo", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property InstrumentNo() As String
            Get
                Return _InstrumentNo
            End Get
            Set(ByVal Value As String)
                ' No trimming or truncation is done here. A 16-character instrument number stays
                ' whole in the object and exceeds the 15 declared for the column.
                _InstrumentNo = Value

            End Set
        End Property


        ''' <summary>
        ''' Limited to 100 characters, while CrRemarks allows 2000, so text that fits one side may
        ''' not fit the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                ' Returns the text exactly as assigned, or Nothing if nothing was assigned.
                Return _Remarks
            End Get
            Set(ByVal Value As String)

                ' Stored unchanged, with no trimming and no length check.
                _Remarks = Value

            End Set
        End Property


        ''' <summary>
        ''' Not null in the metadata, unlike PassedBy, CreatedBy and the other audit columns.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EnteredBy() As Integer?
            Get
                Return _EnteredBy
            End Get
            Set(ByVal Value As Integer?)
                ' Nothing is accepted here despite AllowDbNull False, just as for the other
                ' not-null columns in this class.
                _EnteredBy = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable in the metadata, so a record can be stored with no passing user.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassedBy() As Integer?
            Get
                Return _PassedBy
            End Get
            Set(ByVal Value As Integer?)
                ' Independent of EnteredBy. No rule here requires the two ids to differ.
                _PassedBy = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable int with no foreign key and no declared default. HasDefaultValue is False on
        ''' every column in this class, so the metadata supplies no fallback value for any column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Integer?)
                ' This setter is the only way besides the constructor to fill the creator id.
                ' Nothing in this class fills it automatically.
                _CreatedBy = Value

            End Set
        End Property


        ''' <summary>
        ''' CreatedOn and LastModifiedOn share the datetime limits noted on TransactionDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Date?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Date?)
                ' The setter stores the value as given. It does not use the current time when
                ' Nothing is passed.
                _CreatedOn = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable like CreatedBy, so a record that has never been modified can leave this column
        ''' empty.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Integer?)
                _LastModifiedBy = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable datetime. It is neither advanced by other setters nor compared with CreatedOn,
        ''' so an earlier modification time than creation time can be held.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Date?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Date?)
                ' Assignment is the only way this timestamp changes. Editing other properties does
                ' not refresh it.
                _LastModifiedOn = Value

            End Set
        End Property


        ''' <summary>
        ''' varchar(12). Longer token numbers do not fit the column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="TokenNo", ColumnOrdinal:=0, ColumnSize:=12, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property TokenNo() As String
            Get
                Return _TokenNo
            End Get
            Set(ByVal Value As String)
                ' No length check. For example, a 13-character token is held whole in the object
                ' but does not fit the 12 declared for the column.
                _TokenNo = Value

            End Set
        End Property


        ''' <summary>
        ''' Fixed-length char(15). SQL Server pads shorter values with trailing spaces, so a value
        ''' read back may not equal the one that was set until it is trimmed.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="AccNoForDisplay", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
        Public Overridable Property AccNoForDisplay() As String
            Get
                Return _AccNoForDisplay
            End Get
            Set(ByVal Value As String)
                ' The object holds the value unpadded. Trailing spaces appear only on a value read
                ' back from the char column.
                _AccNoForDisplay = Value

            End Set
        End Property


        ''' <summary>
        ''' Also char, padded to 100 characters when read back. CrCustName is varchar(2000) and is
        ''' not padded, so the debit and credit names must be trimmed before they are compared.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CustName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
        Public Overridable Property CustName() As String
            Get
                Return _CustName
            End Get
            Set(ByVal Value As String)
                ' Stored as given, with no trimming. Whether trailing spaces are present depends
                ' on where the value came from, not on this setter.
                _CustName = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable int with no lookup table declared in the metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionMode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionMode() As Integer?
            Get
                Return _TransactionMode
            End Get
            Set(ByVal Value As Integer?)
                ' Any Int32 or Nothing is accepted. The metadata declares no lookup for this code.
                _TransactionMode = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable here, while the debit OrgElementId is not, so a record may leave the credit
        ''' branch unset.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CrOrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CrOrgElementId() As Integer?
            Get
                Return _CrOrgElementId
            End Get
            Set(ByVal Value As Integer?)
                ' Setting the credit branch does not require the credit account head or account to
                ' be set as well.
                _CrOrgElementId = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable int with no foreign key. Nothing here checks that the credit head agrees with
        ''' CrAccountId, so either can be set alone.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CrAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CrAccountHeadId() As Integer?
            Get
                Return _CrAccountHeadId
            End Get
            Set(ByVal Value As Integer?)
                ' Assignment is independent of AccountHeadId. The same head id may appear on both
                ' sides.
                _CrAccountHeadId = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable here, while AccountId is not. A record can therefore name a debit account and
        ''' leave the credit account empty.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CrAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CrAccountId() As Integer?
            Get
                Return _CrAccountId
            End Get
            Set(ByVal Value As Integer?)
                ' No comparison with AccountId is made, so the same account can be stored on both
                ' sides.
                _CrAccountId = Value

            End Set
        End Property


        ''' <summary>
        ''' Every property's ColumnName matches its property name exactly. Renaming a property
        ''' therefore leaves the ColumnName string pointing at the old column unless the attribute
        ''' is edited too.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CrTransDescId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CrTransDescId() As Integer?
            Get
                Return _CrTransDescId
            End Get
            Set(ByVal Value As Integer?)
                ' Accepts any Int32 or Nothing, with no lookup.
                _CrTransDescId = Value

            End Set
        End Property


        ''' <summary>
        ''' The credit-side text columns are varchar(2000), far wider than the matching debit-side
        ''' columns (Remarks 100, AccNoForDisplay 15, CustName 100).
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CrRemarks", ColumnOrdinal:=0, ColumnSize:=2000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property CrRemarks() As String
            Get
                Return _CrRemarks
            End Get
            Set(ByVal Value As String)
                ' For example, copying a 150-character CrRemarks into Remarks is accepted by both
                ' setters. The text fits this column but not the 100-character Remarks column.
                _CrRemarks = Value

            End Set
        End Property


        ''' <summary>
        ''' varchar rather than char as on the debit side, so no trailing-space padding comes back
        ''' for this field.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CrAccNoForDisplay", ColumnOrdinal:=0, ColumnSize:=2000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property CrAccNoForDisplay() As String
            Get
                Return _CrAccNoForDisplay
            End Get
            Set(ByVal Value As String)
                ' The credit account text is not derived from CrAccountId. Reassigning the account
                ' leaves this text unchanged.
                _CrAccNoForDisplay = Value

            End Set
        End Property


        ''' <summary>
        ''' varchar(2000), so a credit name copied into CustName may not fit there. A 150-character
        ''' name, for example, fits this column but exceeds the 100 declared for CustName.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CrCustName", ColumnOrdinal:=0, ColumnSize:=2000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property CrCustName() As String
            Get
                Return _CrCustName
            End Get
            Set(ByVal Value As String)
                ' Stored unchanged. No trimming is applied, so a value copied from the padded
                ' CustName keeps its trailing spaces.
                _CrCustName = Value

            End Set
        End Property


        ''' <summary>
        ''' TranIdDrAc, TranIdDrIbt, TranIdCrAc and TranIdCrIbt are nullable ints with no foreign
        ''' key in the metadata. A Nothing value leaves the column null.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TranIdDrAc", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TranIdDrAc() As Integer?
            Get
                Return _TranIdDrAc
            End Get
            Set(ByVal Value As Integer?)
                ' Not filled from TransactionAnyWhereId or any other field here. It changes only
                ' through this setter or the constructor.
                _TranIdDrAc = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable int with no foreign key and no default, like the other three TranId columns.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TranIdDrIbt", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TranIdDrIbt() As Integer?
            Get
                Return _TranIdDrIbt
            End Get
            Set(ByVal Value As Integer?)
                ' Stored as given. Nothing links this value to TranIdDrAc.
                _TranIdDrIbt = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable int with no foreign key. Nothing requires the credit ids to be set when the
        ''' debit ids are.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TranIdCrAc", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TranIdCrAc() As Integer?
            Get
                Return _TranIdCrAc
            End Get
            Set(ByVal Value As Integer?)
                ' Stored as given. Assigning it does not affect TranIdCrIbt or the debit-side ids.
                _TranIdCrAc = Value

            End Set
        End Property


        ''' <summary>
        ''' Last of the four TranId columns. Its metadata matches the other three apart from
        ''' ColumnName.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TranIdCrIbt", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TranIdCrIbt() As Integer?
            Get
                Return _TranIdCrIbt
            End Get
            Set(ByVal Value As Integer?)
                ' Stored as given, with no check against the other TranId values.
                _TranIdCrIbt = Value

            End Set
        End Property


        ''' <summary>
        ''' Nullable, with no foreign key declared in the metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReconsHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ReconsHeadId() As Integer?
            Get
                ' Returns Nothing until a value is assigned, so callers should test HasValue
                ' before reading .Value.
                Return _ReconsHeadId
            End Get
            Set(ByVal Value As Integer?)
                ' Last property in the class. Any Int32 or Nothing is accepted, with no lookup.
                _ReconsHeadId = Value

            End Set
        End Property

#End Region
    End Class
End Namespace
