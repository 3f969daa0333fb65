' Holds one demand-draft entry as 29 nullable values: date, mode, branch, draft number, amount,
' charges, payee, the users involved, linked accounts, audit stamps and status flags. It inherits
' from AdEntity and does no reading, writing or calculation of its own. Data arrives either
' through the full constructor or through the property setters, and leaves through the getters.
' Each property carries an AdDbColumnInfo attribute giving its column name, DbType, CLR type,
' SqlTypes type and SQL type name. Some attributes also name a column and table for that value. No
' call order is required, and no state is shared between instances.
Imports Pelravia.Bank.Model
Namespace Model


''' <summary>
''' This class is the table for whole application for add the entry of Demand Draft.
''' </summary>

   
    Public Class x_DemandDraft
        Inherits Pelravia.Bank.Model.AdEntity

        'id of demand draft
        Dim _DemandDraftId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Class-level Dim is Private in VB, so _DemandDraftId above has the same access as these
        ''' Private fields. Every field is a Nullable or a String, so "not set" stays distinct from
        ''' 0, False or an empty text. An instance made by the empty constructor has no value in any
        ''' field.
        ''' </summary>
        Private _TransactionDate As System.Nullable(Of Date)
        Private _ModeOfTransaction As System.Nullable(Of Integer)
        Private _BranchName As String
        Private _DDNumber As System.Nullable(Of Integer)
        ''' <summary>
        ''' The amount and the five charge fields are kept apart, and nothing in this class sums or
        ''' compares them. For example, an amount of 1000 with postage of 5 stays as two separate
        ''' values, 1000 and 5.
        ''' </summary>
        Private _DDAmount As System.Nullable(Of Decimal)
        Private _OurCommission As System.Nullable(Of Decimal)
        Private _TheirCommission As System.Nullable(Of Decimal)
        Private _ServiceCharges As System.Nullable(Of Decimal)
        Private _Postage As System.Nullable(Of Decimal)
        Private _OtherCharges As System.Nullable(Of Decimal)
        Private _MadeBy As String
        Private _InFavourOf As String
        Private _EnteredBy As System.Nullable(Of Integer)
        Private _PassedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' This flag and IsDiscarded and IsPrinted are Nullable(Of Boolean), so each has three
        ''' states. In VB, comparing an unset flag with "= True" yields Nothing rather than False.
        ''' Read these flags with HasValue or GetValueOrDefault when the unset case matters.
        ''' </summary>
        Private _RealisedFlag As System.Nullable(Of Boolean)
        Private _AccountId As System.Nullable(Of Integer)
        Private _AccountHeadId As System.Nullable(Of Integer)
        Private _DebitAccountHeadId As System.Nullable(Of Integer)
        Private _DebitAccountId As System.Nullable(Of Integer)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        Private _DemandDraftPayOrderInstrumentId As System.Nullable(Of Integer)
        Private _BankListId As System.Nullable(Of Integer)
        Private _IsDiscarded As System.Nullable(Of Boolean)
        Private _IsPrinted As System.Nullable(Of Boolean)
        Private _ChequeBookDetailId As System.Nullable(Of Integer)

#Region "Constructor"

        ''' <summary>
        ''' Leaves every field without a value, so code can create an empty entry and then fill only
        ''' the properties it needs. VB implicitly calls AdEntity's parameterless constructor here
        ''' and in the other constructor.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes all 29 values by position, in the same order as the fields. Several neighbouring
        ''' parameters share a type, such as enteredby and passedby, or accountid through
        ''' debitaccountid. Swapping two of them still compiles and silently stores each value in
        ''' the wrong field.
        ''' </summary>
        Public Sub New(ByVal demanddraftid As System.Nullable(Of Integer), ByVal transactiondate As System.Nullable(Of Date), ByVal modeoftransaction As System.Nullable(Of Integer), ByVal branchname As String, ByVal ddnumber As System.Nullable(Of Integer), ByVal ddamount As System.Nullable(Of Decimal), ByVal ourcommission As System.Nullable(Of Decimal), ByVal theircommission As System.Nullable(Of Decimal), ByVal servicecharges As System.Nullable(Of Decimal), ByVal postage As System.Nullable(Of Decimal), ByVal othercharges As System.Nullable(Of Decimal), ByVal madeby As String, ByVal infavourof As String, ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal realisedflag As System.Nullable(Of Boolean), ByVal accountid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal debitaccountheadid As System.Nullable(Of Integer), ByVal debitaccountid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal demanddraftpayorderinstrumentid As System.Nullable(Of Integer), ByVal banklistid As System.Nullable(Of Integer), ByVal isdiscarded As System.Nullable(Of Boolean), ByVal isprinted As System.Nullable(Of Boolean), ByVal chequebookdetailid As System.Nullable(Of Integer))
            ' The constructor writes the backing fields directly, not the Overridable properties.
            ' A subclass that overrides a setter therefore does not see the values passed here.
            _DemandDraftId = demanddraftid
            _TransactionDate = transactiondate
            _ModeOfTransaction = modeoftransaction
            _BranchName = branchname
            _DDNumber = ddnumber
            _DDAmount = ddamount
            _OurCommission = ourcommission
            _TheirCommission = theircommission
            _ServiceCharges = servicecharges
            _Postage = postage
            _OtherCharges = othercharges
            _MadeBy = madeby
            _InFavourOf = infavourof
            _EnteredBy = enteredby
            _PassedBy = passedby
            _RealisedFlag = realisedflag
            _AccountId = accountid
            _AccountHeadId = accountheadid
            _DebitAccountHeadId = debitaccountheadid
            _DebitAccountId = debitaccountid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _DemandDraftPayOrderInstrumentId = demanddraftpayorderinstrumentid
            _BankListId = banklistid
            _IsDiscarded = isdiscarded
            _IsPrinted = isprinted
            _ChequeBookDetailId = chequebookdetailid
        End Sub

#End Region

#Region "Property"

        ''' <summary>
        ''' The key flags in this attribute set DemandDraftId apart: True in its first, fourth,
        ''' fifth and sixth boolean positions, and in two later ones. No other property in the class
        ''' sets those. The pattern lives only in this attribute, so it moves only if the attribute
        ''' is edited.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "DemandDraftId", True, False, False, True, True, True, GetType(System.Int32), True, Nothing, True, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property DemandDraftId() As System.Nullable(Of Integer)
            Get
                Return _DemandDraftId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' The setter accepts any value, including Nothing, zero or a negative number, and
                ' simply replaces the stored id.
                _DemandDraftId = Value
            End Set
        End Property

        ''' <summary>
        ''' VB's Date is System.DateTime, so this holds the same type as CreatedOn and
        ''' LastModifiedOn, even though it is declared differently. SqlDateTime has a narrower range
        ''' than DateTime, so a value such as DateTime.MinValue fits in the property but not in the
        ''' SqlDateTime type named here.
        ''' </summary>
        <AdDbColumnInfo(DbType.DateTime, "TransactionDate", False, False, False, False, False, False, GetType(System.DateTime), False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property TransactionDate() As System.Nullable(Of Date)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _TransactionDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The mode is held as an integer, not as text. Its attribute pairs it with the CodeId
        ''' column of b_Code, so the meaning of a given number lives in that table, not in this
        ''' class.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "ModeOfTransaction", False, False, False, False, False, False, GetType(System.Int32), False, Nothing, False, True, "CodeId", "b_Code", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property ModeOfTransaction() As System.Nullable(Of Integer)
            Get
                Return _ModeOfTransaction
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ModeOfTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The branch is free text rather than an id. The third boolean in its attribute is True
        ''' here and on most later columns, but False on TransactionDate, ModeOfTransaction,
        ''' DDAmount, InFavourOf, EnteredBy, AccountHeadId and DebitAccountHeadId.
        ''' </summary>
        <AdDbColumnInfo(DbType.String, "BranchName", False, False, True, False, False, False, GetType(System.String), False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlString), "varchar")> _
        Public Overridable Property BranchName() As String
            Get
                Return _BranchName
            End Get
            Set(ByVal Value As String)
                _BranchName = Value
            End Set
        End Property

        ''' <summary>
        ''' The draft number is an Int32, so leading zeros are not kept. For example, 000123 is
        ''' stored as 123, and a number above 2,147,483,647 cannot be held at all.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "DDNumber", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property DDNumber() As System.Nullable(Of Integer)
            Get
                Return _DDNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DDNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' The amount is a Decimal mapped to the SQL money type. The property keeps every digit
        ''' assigned to it, for example 10.12345, and no rounding happens in this class.
        ''' </summary>
        <AdDbColumnInfo(DbType.Decimal, "DDAmount", False, False, False, False, False, False, GetType(System.Decimal), False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(System.Data.SqlTypes.SqlMoney), "money")> _
        Public Overridable Property DDAmount() As System.Nullable(Of Decimal)
            Get
                Return _DDAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _DDAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' Our and their commission are independent values, and neither setter checks the other or
        ''' the draft amount.
        ''' </summary>
        <AdDbColumnInfo(DbType.Decimal, "OurCommission", False, False, True, False, False, False, GetType(System.Decimal), False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(System.Data.SqlTypes.SqlMoney), "money")> _
        Public Overridable Property OurCommission() As System.Nullable(Of Decimal)
            Get
                Return _OurCommission
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _OurCommission = Value
            End Set
        End Property

        ''' <summary>
        ''' A value with no setting stays Nothing rather than 0, so code that adds charges must
        ''' decide how to treat an unset commission.
        ''' </summary>
        <AdDbColumnInfo(DbType.Decimal, "TheirCommission", False, False, True, False, False, False, GetType(System.Decimal), False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(System.Data.SqlTypes.SqlMoney), "money")> _
        Public Overridable Property TheirCommission() As System.Nullable(Of Decimal)
            Get
                Return _TheirCommission
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _TheirCommission = Value
            End Set
        End Property

        ''' <summary>
        ''' Service charges are stored as given, with no check on sign or range, so a negative value
        ''' passes through unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType.Decimal, "ServiceCharges", False, False, True, False, False, False, GetType(System.Decimal), False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(System.Data.SqlTypes.SqlMoney), "money")> _
        Public Overridable Property ServiceCharges() As System.Nullable(Of Decimal)
            Get
                Return _ServiceCharges
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _ServiceCharges = Value
            End Set
        End Property

        ''' <summary>
        ''' Postage follows the same rules as the other charges: nullable, unchecked and mapped to
        ''' the money type.
        ''' </summary>
        <AdDbColumnInfo(DbType.Decimal, "Postage", False, False, True, False, False, False, GetType(System.Decimal), False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(System.Data.SqlTypes.SqlMoney), "money")> _
        Public Overridable Property Postage() As System.Nullable(Of Decimal)
            Get
                Return _Postage
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _Postage = Value
            End Set
        End Property

        ''' <summary>
        ''' Other charges is a single total with no breakdown. Its attribute matches the other
        ''' charge columns exactly apart from the name.
        ''' </summary>
        <AdDbColumnInfo(DbType.Decimal, "OtherCharges", False, False, True, False, False, False, GetType(System.Decimal), False, Nothing, False, False, Nothing, Nothing, 19, 255, GetType(System.Data.SqlTypes.SqlMoney), "money")> _
        Public Overridable Property OtherCharges() As System.Nullable(Of Decimal)
            Get
                Return _OtherCharges
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _OtherCharges = Value
            End Set
        End Property

        ''' <summary>
        ''' MadeBy is text, while EnteredBy and PassedBy are integers. A name typed here is
        ''' therefore not tied to any user record by this class.
        ''' </summary>
        <AdDbColumnInfo(DbType.String, "MadeBy", False, False, True, False, False, False, GetType(System.String), False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlString), "varchar")> _
        Public Overridable Property MadeBy() As String
            Get
                Return _MadeBy
            End Get
            Set(ByVal Value As String)
                _MadeBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The payee name is plain text with no length check in the setter. The attribute lists 255
        ''' beside varchar, like the other text columns.
        ''' </summary>
        <AdDbColumnInfo(DbType.String, "InFavourOf", False, False, False, False, False, False, GetType(System.String), False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlString), "varchar")> _
        Public Overridable Property InFavourOf() As String
            Get
                Return _InFavourOf
            End Get
            Set(ByVal Value As String)
                _InFavourOf = Value
            End Set
        End Property

        ''' <summary>
        ''' Entered-by and passed-by are separate integer ids, and nothing here requires them to
        ''' differ or to both be set.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "EnteredBy", False, False, False, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _EnteredBy = Value
            End Set
        End Property

        ''' <summary>
        ''' PassedBy stays Nothing until some caller assigns it; this class never fills it from
        ''' EnteredBy or any other value.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "PassedBy", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property PassedBy() As System.Nullable(Of Integer)
            Get
                Return _PassedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _PassedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to a bit column through SqlBoolean, but the property can also hold no value, as
        ''' described for the flags above.
        ''' </summary>
        <AdDbColumnInfo(DbType.Boolean, "RealisedFlag", False, False, True, False, False, False, GetType(System.Boolean), False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlBoolean), "bit")> _
Public Overridable Property RealisedFlag() As System.Nullable(Of Boolean)
            Get
                Return _RealisedFlag
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _RealisedFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute pairs this column with AccountId in b_Account.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "AccountId", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, True, "AccountId", "b_Account", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' This attribute names AccountHeadId in g_AccountHead.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "AccountHeadId", False, False, False, False, False, False, GetType(System.Int32), False, Nothing, False, True, "AccountHeadId", "g_AccountHead", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike AccountHeadId, this attribute names no column or table; both of those arguments
        ''' are Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "DebitAccountHeadId", False, False, False, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property DebitAccountHeadId() As System.Nullable(Of Integer)
            Get
                Return _DebitAccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DebitAccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Names the same AccountId column of b_Account as AccountId does, so both account ids
        ''' point into one table. Nothing here stops them from being equal.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "DebitAccountId", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, True, "AccountId", "b_Account", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property DebitAccountId() As System.Nullable(Of Integer)
            Get
                Return _DebitAccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DebitAccountId = Value
            End Set
        End Property


        ''' <summary>
        ''' No code in this class stamps creation data. CreatedBy and CreatedOn keep whatever the
        ''' caller or constructor supplies, including Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "CreatedBy", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn uses the same DateTime, SqlDateTime and datetime mapping as TransactionDate,
        ''' with the same range limit.
        ''' </summary>
        <AdDbColumnInfo(DbType.DateTime, "CreatedOn", False, False, True, False, False, False, GetType(System.DateTime), False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Last-modified values are not updated automatically when another property changes. A
        ''' caller that edits the entry must set both of them itself.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "LastModifiedBy", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType.DateTime, "LastModifiedOn", False, False, True, False, False, False, GetType(System.DateTime), False, Nothing, False, False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property
        ''' <summary>
        ''' Pairs with the DemandDraftPayOrderInstrumentId column of
        ''' x_DemandDraftPayOrderInstrument, the only pairing in this class to a table with the x_
        ''' prefix.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "DemandDraftPayOrderInstrumentId", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, True, "DemandDraftPayOrderInstrumentId", "x_DemandDraftPayOrderInstrument", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property DemandDraftPayOrderInstrumentId() As System.Nullable(Of Integer)
            Get
                Return _DemandDraftPayOrderInstrumentId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DemandDraftPayOrderInstrumentId = Value
            End Set
        End Property

        ''' <summary>
        ''' Pairs with the BankListId column of b_BankList.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "BankListId", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, True, "BankListId", "b_BankList", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property BankListId() As System.Nullable(Of Integer)
            Get
                Return _BankListId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _BankListId = Value
            End Set
        End Property

        ''' <summary>
        ''' The discarded flag is independent of RealisedFlag and IsPrinted, and no combination of
        ''' the three is rejected here.
        ''' </summary>
        <AdDbColumnInfo(DbType.Boolean, "IsDiscarded", False, False, True, False, False, False, GetType(System.Boolean), False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlBoolean), "bit")> _
         Public Overridable Property IsDiscarded() As System.Nullable(Of Boolean)
            Get
                Return _IsDiscarded
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _IsDiscarded = Value
            End Set
        End Property

        ''' <summary>
        ''' Setting IsPrinted has no side effect in this class, so an entry can be marked printed
        ''' and discarded at once.
        ''' </summary>
        <AdDbColumnInfo(DbType.Boolean, "IsPrinted", False, False, True, False, False, False, GetType(System.Boolean), False, Nothing, False, False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlBoolean), "bit")> _
          Public Overridable Property IsPrinted() As System.Nullable(Of Boolean)
            Get
                Return _IsPrinted
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _IsPrinted = Value
            End Set
        End Property

        ''' <summary>
        ''' An integer id with no column or table named in its attribute; this class does not check
        ''' it against any cheque book data.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "ChequeBookDetailId", False, False, True, False, False, False, GetType(System.Int32), False, Nothing, False, False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
          Public Overridable Property ChequeBookDetailId() As System.Nullable(Of Integer)
            Get
                Return _ChequeBookDetailId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ChequeBookDetailId = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
