' Holds one row of a daily deposit ledger as a plain in-memory object, with no behaviour beyond
' storing and returning values. Each private field backs exactly one public property, and each
' property carries an AdDbColumnInfoAttribute that records the matching database column's name,
' type, size, nullability and key or foreign-key flags. Values arrive either through the
' sixteen-argument constructor or by setting properties one at a time after the empty constructor.
' No setter validates, converts or cross-checks anything, so the column rules in the attributes
' hold only if callers honour them.
Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can replace any getter or setter; the
    ''' stored field is still the one declared here.
    ''' </summary>
    Public Class x_DailyDepositLedger

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at Nothing, so each Nullable property reports HasValue = False until
        ''' it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Copies each argument into its field in the same order as the parameter list, with no
        ''' checks or defaults. Twelve of the sixteen parameters are Nullable Integer, Nullable
        ''' DateTime or Nullable Decimal, so two neighbours of the same type can be swapped without
        ''' a compile error. For example, passing enteredby and passedby in reverse order silently
        ''' stores each in the other's field. Use named arguments when calling it.
        ''' </summary>
        Public Sub New(ByVal dailydepositledgerid As System.Nullable(Of Integer), ByVal dailyagentid As System.Nullable(Of Integer), ByVal dailyagentaccountid As System.Nullable(Of Integer), ByVal transactiondate As System.Nullable(Of DateTime), ByVal transactionamount As System.Nullable(Of Decimal), ByVal remarks As String, ByVal transactiontype As System.Nullable(Of Boolean), ByVal mode As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal balance As System.Nullable(Of Decimal), ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))

            _DailyDepositLedgerId = dailydepositledgerid
            _DailyAgentId = dailyagentid
            _DailyAgentAccountId = dailyagentaccountid
            _TransactionDate = transactiondate
            _TransactionAmount = transactionamount
            _Remarks = remarks
            _TransactionType = transactiontype
            _Mode = mode
            _OrgElementId = orgelementid
            _Balance = balance
            _EnteredBy = enteredby
            _PassedBy = passedby
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region "Variables Declaration"

        ''' <summary>
        ''' Each field is Nullable, so Nothing can stand apart from a real zero or False. A
        ''' TransactionAmount of Nothing means the amount was never set, while 0D is an actual zero
        ''' amount.
        ''' </summary>
        Private _DailyDepositLedgerId As System.Nullable(Of Integer)
        Private _DailyAgentId As System.Nullable(Of Integer)
        Private _DailyAgentAccountId As System.Nullable(Of Integer)
        Private _TransactionDate As System.Nullable(Of DateTime)
        Private _TransactionAmount As System.Nullable(Of Decimal)
        ''' <summary>
        ''' A String is already a reference type, so Remarks is the only field declared without
        ''' Nullable and still defaults to Nothing.
        ''' </summary>
        Private _Remarks As String
        Private _TransactionType As System.Nullable(Of Boolean)
        Private _Mode As System.Nullable(Of Integer)
        Private _OrgElementId As System.Nullable(Of Integer)
        Private _Balance As System.Nullable(Of Decimal)
        Private _EnteredBy As System.Nullable(Of Integer)
        Private _PassedBy As System.Nullable(Of Integer)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Properties"

        ''' <summary>
        ''' The metadata marks this column as the primary key, identity, auto-increment and
        ''' read-only. The setter still accepts any value; the read-only rule lives only in the
        ''' attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyDepositLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DailyDepositLedgerId() As System.Nullable(Of Integer)
            Get
                Return _DailyDepositLedgerId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DailyDepositLedgerId = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata allows null here and sets no foreign-key flag, so the attribute itself
        ''' links this id to no other table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DailyAgentId() As System.Nullable(Of Integer)
            Get
                Return _DailyAgentId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DailyAgentId = Value
            End Set
        End Property

        ''' <summary>
        ''' Like DailyAgentId, this column allows null and carries no foreign-key information in its
        ''' attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DailyAgentAccountId() As System.Nullable(Of Integer)
            Get
                Return _DailyAgentAccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DailyAgentAccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is marked AllowDbNull False, yet the property type accepts Nothing. A value
        ''' must be set before the object matches the column's rule, because nothing in this class
        ''' fills one in. The SqlDateTime provider type and the datetime core type describe the
        ''' database column; the property itself keeps the full .NET DateTime.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _TransactionDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata describes a money column (SqlMoney, precision 19) that does not allow null.
        ''' The property is a Nullable Decimal with no range check, so a Decimal outside what the
        ''' column can hold is stored here unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
            Get
                Return _TransactionAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _TransactionAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata gives a varchar column of size 100 that allows null. The setter does not
        ''' trim or truncate, so a longer string is kept in full on this object.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as a Nullable Boolean over a bit column marked not-null, so the property can hold
        ''' three states (True, False or Nothing) while the column's rule allows two.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Boolean], ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.[Boolean]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property TransactionType() As System.Nullable(Of Boolean)
            Get
                Return _TransactionType
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _TransactionType = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata flags this as a foreign key to CodeId in b_Code, and the column does not
        ''' allow null. The property holds only the integer key; no lookup or check against that
        ''' table happens in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Mode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Mode() As System.Nullable(Of Integer)
            Get
                Return _Mode
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _Mode = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata flags this as a foreign key to OrgElementId in g_OrgElement, and the column
        ''' does not allow null. As with Mode, only the raw integer is kept here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _OrgElementId = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata describes a money column that does not allow null, the same as
        ''' TransactionAmount. Balance is stored independently of TransactionAmount, and no code
        ''' here derives one from the other. Setting the amount leaves Balance unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Balance() As System.Nullable(Of Decimal)
            Get
                Return _Balance
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _Balance = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata marks this column as not-null with no foreign-key flag. Unlike the other
        ''' user-id columns on this class, it must have a value, and the property type does not
        ''' enforce that.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
            Get
                Return _EnteredBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _EnteredBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The metadata allows null here, so the row can exist with this value unset. It stores
        ''' only a plain integer, with no foreign-key information in its attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassedBy() As System.Nullable(Of Integer)
            Get
                Return _PassedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _PassedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are all marked as nullable in
        ''' their metadata. None of them is set automatically by this class, not even in the
        ''' constructor.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' No code here stamps the current time. The value is whatever the caller passes to the
        ''' constructor or assigns to this property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Assigning other properties never updates this value or LastModifiedOn. Both change only
        ''' when they are assigned directly.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime metadata as CreatedOn, with nulls allowed. The class keeps no ordering
        ''' rule between CreatedOn and LastModifiedOn.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
