' Holds one row of a table keyed by PdcId as a plain in-memory object. Each column has a private
' backing field and an Overridable property, and the property's AdDbColumnInfo attribute records
' the column's name, SQL type, size, nullability and key or foreign-key links. Values enter
' through the nineteen-argument constructor, which writes the fields directly, or through the
' property setters; both store exactly what they receive, with no checks, conversion or defaults.
' The getters hand the stored values back unchanged, so within this class every constraint in the
' attributes is description only. Three columns link to other tables: ClearingTransactionId to
' x_ClearingTransaction, BankListId to b_BankList and BranchListId to b_BranchList.
Namespace Model
''' <summary>
''' All nineteen columns are held as Nullable values or Strings, so an instance can stand for a
''' partly filled row.
''' </summary>
Public Class x_pdc
	Inherits AdEntity

	''' <summary>
	''' Leaves every field at its default: each Nullable field holds no value and both String fields
	''' are Nothing, so even PdcId is empty until something assigns it.
	''' </summary>
	Public Sub New()
	End Sub
    ''' <summary>
    ''' Takes one argument per column, in the same order as the fields below, and copies each into
    ''' its backing field. An argument passed as Nothing leaves its field without a value. Nothing
    ''' is validated, trimmed or range-checked, so a Remarks longer than 100 characters or a
    ''' negative Amount is accepted here as it is.
    ''' </summary>
    Public Sub New(ByVal pdcid As Nullable(Of Integer), ByVal clearingtransactionid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal banklistid As Nullable(Of Integer), ByVal branchlistid As Nullable(Of Integer), ByVal remarks As String, ByVal instrumenttypeid As Nullable(Of Integer), ByVal instrumentnumber As String, ByVal instrumentdate As Nullable(Of DateTime), ByVal amount As Nullable(Of Decimal), ByVal enteredby As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal clearedon As Nullable(Of DateTime), ByVal clearedby As Nullable(Of Integer), ByVal status As Nullable(Of Integer))
        ' The writes go to the fields rather than through the properties, so a derived class that
        ' overrides an Overridable setter does not see these values pass through its override.
        ' Visual Basic names are case-insensitive, so the parameter pdcid shares its name with the
        ' property PdcId, and an unqualified PdcId inside this method means the parameter.
        Me._PdcId = pdcid
        Me._ClearingTransactionId = clearingtransactionid
        Me._AccountId = accountid
        Me._BankListId = banklistid
        Me._BranchListId = branchlistid
        ' The String columns are stored as given; a Nothing argument stays Nothing and does not
        ' become an empty string.
        Me._Remarks = remarks
        Me._InstrumentTypeId = instrumenttypeid
        Me._InstrumentNumber = instrumentnumber
        Me._InstrumentDate = instrumentdate
        ' Amount stays a Decimal in memory, while its property's attribute maps the column to the
        ' SQL money type, which keeps four decimal places.
        Me._Amount = amount
        Me._EnteredBy = enteredby
        Me._PassedBy = passedby
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._ClearedOn = clearedon
        Me._ClearedBy = clearedby
        ' Status is stored as a raw integer code; this class gives its values no meaning and
        ' accepts any Integer or no value.
        Me._Status = status
    End Sub
#Region "Member Variables"

    ''' <summary>
    ''' Nullable even though the attribute declares the column non-null. This lets an instance exist
    ''' with no key yet, because the column is marked identity and auto-increment.
    ''' </summary>
    Private _PdcId As Nullable(Of Integer)

    ''' <summary>
    ''' May hold no value because its column allows null. When set, it refers to a row of
    ''' x_ClearingTransaction, according to the property's attribute.
    ''' </summary>
    Private _ClearingTransactionId As Nullable(Of Integer)

    ''' <summary>
    ''' Unlike the bank and branch columns, the attribute does not mark AccountId as a foreign key,
    ''' so no target table is recorded for it.
    ''' </summary>
    Private _AccountId As Nullable(Of Integer)

    ''' <summary>
    ''' Refers to b_BankList according to its attribute; this class does not check that the value
    ''' exists there.
    ''' </summary>
    Private _BankListId As Nullable(Of Integer)

    ''' <summary>
    ''' Refers to b_BranchList. No check ties the branch to the bank held in _BankListId.
    ''' </summary>
    Private _BranchListId As Nullable(Of Integer)

    ''' <summary>
    ''' The attribute gives a varchar size of 100, but this field has no length limit of its own.
    ''' </summary>
    Private _Remarks As String

    ''' <summary>
    ''' An integer code that the attribute does not mark as a foreign key. The meaning of each code
    ''' is not defined in this class.
    ''' </summary>
    Private _InstrumentTypeId As Nullable(Of Integer)

    ''' <summary>
    ''' Held as a String rather than a number, so leading zeros and non-digit characters survive.
    ''' The attribute gives a varchar size of 15, which nothing here enforces.
    ''' </summary>
    Private _InstrumentNumber As String

    ''' <summary>
    ''' SQL datetime cannot hold DateTime.MinValue because its range starts in 1753, so leaving this
    ''' Nullable empty is the way to record that no date is known.
    ''' </summary>
    Private _InstrumentDate As Nullable(Of DateTime)

    ''' <summary>
    ''' Nullable, so an amount that was never set can be told apart from an amount of zero.
    ''' </summary>
    Private _Amount As Nullable(Of Decimal)

    ''' <summary>
    ''' This and the other integer "By" columns are plain integers in their attributes and are not
    ''' declared as foreign keys.
    ''' </summary>
    Private _EnteredBy As Nullable(Of Integer)

    Private _PassedBy As Nullable(Of Integer)

    ''' <summary>
    ''' The creation and modification columns are assigned only from outside: no member of this
    ''' class stamps a time or an id by itself.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)

    Private _CreatedOn As Nullable(Of DateTime)

    Private _LastModifiedBy As Nullable(Of Integer)

    ''' <summary>
    ''' Changing any other property does not update this value or _LastModifiedBy.
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' No rule here ties this to _ClearedBy or _Status, so any mix of set and empty values can
    ''' occur.
    ''' </summary>
    Private _ClearedOn As Nullable(Of DateTime)

    Private _ClearedBy As Nullable(Of Integer)

    ''' <summary>
    ''' Nullable, like every other non-key column, matching AllowDbNull True in its attribute.
    ''' </summary>
    Private _Status As Nullable(Of Integer)

#End Region
	
#Region "Properties"

	''' <summary>
    '''  Gets or Sets PdcId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PdcId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PdcId() As Nullable(Of Integer)
        Get
            ' Returns the stored Nullable as it is; callers must check HasValue before reading
            ' Value, or an empty key throws InvalidOperationException.
            Return (Me._PdcId)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' The attribute marks the column IsReadOnly and IsIdentity, yet this setter still
            ' stores any value, including Nothing, because nothing here checks the attribute.
            Me._PdcId = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets ClearingTransactionId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ClearingTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ClearingTransactionId", FkTableName:="x_ClearingTransaction", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ClearingTransactionId() As Nullable(Of Integer)
        Get
            ' Returns Nothing when no clearing transaction has been set, since the field starts
            ' empty.
            Return (Me._ClearingTransactionId)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Accepts any Integer; whether it matches an x_ClearingTransaction row is not checked
            ' here.
            Me._ClearingTransactionId = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets AccountId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As Nullable(Of Integer)
        Get
            Return (Me._AccountId)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            Me._AccountId = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets BankListId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BankListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BankListId", FkTableName:="b_BankList", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BankListId() As Nullable(Of Integer)
        Get
            Return (Me._BankListId)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Stored without checking that it agrees with BranchListId.
            Me._BankListId = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets BranchListId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BranchListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BranchListId", FkTableName:="b_BranchList", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property BranchListId() As Nullable(Of Integer)
        Get
            Return (Me._BranchListId)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Stored without checking that it agrees with BankListId.
            Me._BranchListId = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets Remarks
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return (Me._Remarks)
        End Get
        Set(ByVal Value As String)
            ' Values longer than the 100 characters named in the attribute are kept whole in
            ' memory.
            Me._Remarks = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets InstrumentTypeId
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InstrumentTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InstrumentTypeId() As Nullable(Of Integer)
        Get
            Return (Me._InstrumentTypeId)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Any Integer or no value is stored; no list of allowed codes exists in this class.
            Me._InstrumentTypeId = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets InstrumentNumber
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="InstrumentNumber", ColumnOrdinal:=0, ColumnSize:=15, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property InstrumentNumber() As String
        Get
            Return (Me._InstrumentNumber)
        End Get
        Set(ByVal Value As String)
            ' Stored as given, with no trimming or format check, and longer than the attribute's
            ' 15 characters if that is what is passed.
            Me._InstrumentNumber = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets InstrumentDate
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="InstrumentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property InstrumentDate() As Nullable(Of DateTime)
        Get
            Return (Me._InstrumentDate)
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' Stored with its full time of day and Kind. SQL datetime keeps only about a
            ' three-millisecond precision, which the attribute's scale of 3 reflects.
            Me._InstrumentDate = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets Amount
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            ' Returns no value for an unset amount, which is not the same as zero; sums over many
            ' rows must skip or default empty values.
            Return (Me._Amount)
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            ' Any Decimal is kept, including more than four decimal places or values beyond the
            ' money range; nothing rounds or limits it here.
            Me._Amount = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets EnteredBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return (Me._EnteredBy)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            Me._EnteredBy = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets PassedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property PassedBy() As Nullable(Of Integer)
        Get
            Return (Me._PassedBy)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            Me._PassedBy = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets CreatedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return (Me._CreatedBy)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Set by the caller; the class does not fill it from the current user.
            Me._CreatedBy = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets CreatedOn
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return (Me._CreatedOn)
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' Not set automatically on construction: a parameterless instance keeps it empty until
            ' assigned.
            Me._CreatedOn = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets LastModifiedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return (Me._LastModifiedBy)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Changing this does not touch LastModifiedOn; callers keep the two in step.
            Me._LastModifiedBy = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets LastModifiedOn
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return (Me._LastModifiedOn)
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' Stored as given, with no comparison against CreatedOn.
            Me._LastModifiedOn = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets ClearedOn
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ClearedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property ClearedOn() As Nullable(Of DateTime)
        Get
            Return (Me._ClearedOn)
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' Setting this does not change Status or ClearedBy, so callers that clear a row must
            ' set each of them.
            Me._ClearedOn = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets ClearedBy
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ClearedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ClearedBy() As Nullable(Of Integer)
        Get
            Return (Me._ClearedBy)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Stored independently of ClearedOn; either may have a value without the other.
            Me._ClearedBy = Value
        End Set
	End Property

	''' <summary>
    '''  Gets or Sets Status
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            ' Returns the raw code or no value; this class does not interpret it.
            Return (Me._Status)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Any Integer is accepted; this class defines no range or set of allowed states.
            Me._Status = Value
        End Set
	End Property

#End Region
End Class
End Namespace
