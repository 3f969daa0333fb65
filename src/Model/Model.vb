' Two data classes for deposit schemes: a scheme record, and a record linking a scheme to an
' account head. Values enter through a constructor or the property setters and leave through the
' getters, with no validation or calculation; each property passes straight through to its backing
' field. The mapping class's column attributes declare its DepositSchemeId a foreign key to
' d_DepositScheme and its AccountHeadId a foreign key to g_AccountHead. No call order is required,
' and the parameterless constructors leave every field Nothing until something assigns it.
Namespace Model

    ''' <summary>
    ''' Holds one deposit scheme's settings as nullable values on top of AdEntity. Unlike the
    ''' mapping class below, none of its properties carries an AdDbColumnInfo attribute.
    ''' </summary>
    Public Class d_DepositScheme
        Inherits AdEntity

        ''' <summary>
        ''' Every field except _SchemeName is a Nullable, so "not set" (Nothing) stays distinct from
        ''' 0, False or a default date.
        ''' </summary>
        Private _DepositSchemeId As System.Nullable(Of Integer)
        Private _AccountTypeCode As System.Nullable(Of Integer)
        Private _SchemeName As String
        ''' <summary>
        ''' The minimum and maximum amounts are stored separately, and nothing in this class checks
        ''' that the minimum is at most the maximum.
        ''' </summary>
        Private _MinimumAmount As System.Nullable(Of Decimal)
        Private _MaximumAmount As System.Nullable(Of Decimal)
        ''' <summary>
        ''' _PeriodUnit is stored as a raw integer; the duration fields below keep their values as
        ''' given and are not converted or checked against it here.
        ''' </summary>
        Private _PeriodUnit As System.Nullable(Of Integer)
        Private _MinimumDuration As System.Nullable(Of Integer)
        Private _MaximumDuration As System.Nullable(Of Integer)
        Private _InterestCalculationMethod As System.Nullable(Of Integer)
        ''' <summary>
        ''' These five flags are three-state: True, False, or Nothing when never set.
        ''' </summary>
        Private _TransferToAccount As System.Nullable(Of Boolean)
        Private _DirectWithdrawal As System.Nullable(Of Boolean)
        Private _PrematuredAllowed As System.Nullable(Of Boolean)
        Private _Payable As System.Nullable(Of Boolean)
        Private _PreviousCalculationRequired As System.Nullable(Of Boolean)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of Date)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)
        ''' <summary>
        ''' No check ties _EffectiveFrom to _EffectiveTo, so a range whose start falls after its end
        ''' can be stored.
        ''' </summary>
        Private _EffectiveFrom As System.Nullable(Of Date)
        Private _EffectiveTo As System.Nullable(Of Date)
        Private _CompoundingFrequency As System.Nullable(Of Integer)
        Private _ProvisionAfterExpiry As System.Nullable(Of Boolean)
        ''' <summary>
        ''' _Factor is held as given; this class uses it in no calculation.
        ''' </summary>
        Private _Factor As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Calls the AdEntity parameterless constructor implicitly and assigns nothing, so for
        ''' example New d_DepositScheme().Payable is Nothing, not False.
        ''' </summary>
        Sub New()

        End Sub

        ''' <summary>
        ''' Takes all 23 values by position. Several neighbours share a type, such as minimumamount
        ''' and maximumamount (both Decimal?) or the five Boolean? flags from transfertoaccount to
        ''' previouscalculationrequired, so swapped arguments still compile and silently land in the
        ''' wrong fields. Named arguments avoid that.
        ''' </summary>
        Sub New(ByVal depositschemeid As System.Nullable(Of Integer), _
                    ByVal accounttypecode As System.Nullable(Of Integer), _
                    ByVal schemename As String, _
                    ByVal minimumamount As System.Nullable(Of Decimal), _
                    ByVal maximumamount As System.Nullable(Of Decimal), _
                    ByVal periodunit As System.Nullable(Of Integer), _
                    ByVal minimumduration As System.Nullable(Of Integer), _
                    ByVal maximumduration As System.Nullable(Of Integer), _
                    ByVal interestcalculationmethod As System.Nullable(Of Integer), _
                    ByVal transfertoaccount As System.Nullable(Of Boolean), _
                    ByVal directwithdrawal As System.Nullable(Of Boolean), _
                    ByVal prematuredallowed As System.Nullable(Of Boolean), _
                    ByVal payable As System.Nullable(Of Boolean), _
                    ByVal previouscalculationrequired As System.Nullable(Of Boolean), _
                    ByVal createdby As System.Nullable(Of Integer), _
                    ByVal createdon As System.Nullable(Of Date), _
                    ByVal lastmodifiedby As System.Nullable(Of Integer), _
                    ByVal lastmodifiedon As System.Nullable(Of Date), _
                    ByVal effectivefrom As System.Nullable(Of Date), _
                    ByVal effectiveto As System.Nullable(Of Date), _
                    ByVal compoundingfrequency As System.Nullable(Of Integer), _
                    ByVal provisionafterexpiry As System.Nullable(Of Boolean), _
                    ByVal factor As System.Nullable(Of Decimal))

            ' Each assignment copies its parameter unchanged, in parameter order; Nothing is kept
            ' as Nothing and no defaults are filled in.
            _DepositSchemeId = depositschemeid
            _AccountTypeCode = accounttypecode
            _SchemeName = schemename
            _MinimumAmount = minimumamount
            _MaximumAmount = maximumamount
            _PeriodUnit = periodunit
            _MinimumDuration = minimumduration
            _MaximumDuration = maximumduration
            _InterestCalculationMethod = interestcalculationmethod
            _TransferToAccount = transfertoaccount
            _DirectWithdrawal = directwithdrawal
            _PrematuredAllowed = prematuredallowed
            _Payable = payable
            _PreviousCalculationRequired = previouscalculationrequired
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _EffectiveFrom = effectivefrom
            _EffectiveTo = effectiveto
            _CompoundingFrequency = compoundingfrequency
            _ProvisionAfterExpiry = provisionafterexpiry
            _Factor = factor

        End Sub

        ''' <summary>
        ''' The mapping class's DepositSchemeId points at this value through its foreign-key
        ''' attribute. The property is Overridable, so a derived class can replace the getter or
        ''' setter.
        ''' </summary>
        Public Overridable Property DepositSchemeId() As Integer?
            Get
                ' The local has the field's inferred type, Integer?. Because Nullable is a value
                ' type, the caller gets a copy and cannot change the field except through the
                ' setter.
                Dim result = Me._DepositSchemeId
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._DepositSchemeId = Value
            End Set
        End Property

        Public Overridable Property AccountTypeCode() As Integer?
            Get
                Dim result = Me._AccountTypeCode
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._AccountTypeCode = Value
            End Set
        End Property

        Public Overridable Property SchemeName() As String
            Get
                Dim result = Me._SchemeName
                Return result
            End Get
            Set(ByVal Value As String)
                Me._SchemeName = Value
            End Set
        End Property

        ''' <summary>
        ''' VB comparisons with a Nothing operand give Nothing. For example, with MinimumAmount =
        ''' 1000 and MaximumAmount unset, "amount &gt; x.MaximumAmount" is Nothing, and an If treats
        ''' that as False.
        ''' </summary>
        Public Overridable Property MinimumAmount() As Decimal?
            Get
                Dim result = Me._MinimumAmount
                Return result
            End Get
            Set(ByVal Value As Decimal?)
                Me._MinimumAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter accepts any Decimal, including one below MinimumAmount or a negative value.
        ''' </summary>
        Public Overridable Property MaximumAmount() As Decimal?
            Get
                Dim result = Me._MaximumAmount
                Return result
            End Get
            Set(ByVal Value As Decimal?)
                Me._MaximumAmount = Value
            End Set
        End Property

        Public Overridable Property PeriodUnit() As Integer?
            Get
                Dim result = Me._PeriodUnit
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._PeriodUnit = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; a minimum duration above MaximumDuration is not rejected here.
        ''' </summary>
        Public Overridable Property MinimumDuration() As Integer?
            Get
                Dim result = Me._MinimumDuration
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._MinimumDuration = Value
            End Set
        End Property

        Public Overridable Property MaximumDuration() As Integer?
            Get
                Dim result = Me._MaximumDuration
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._MaximumDuration = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a raw integer; this class attaches no meaning to particular values.
        ''' </summary>
        Public Overridable Property InterestCalculationMethod() As Integer?
            Get
                Dim result = Me._InterestCalculationMethod
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._InterestCalculationMethod = Value
            End Set
        End Property

        ''' <summary>
        ''' In a VB If, a Nothing Boolean? counts as False. So "If x.TransferToAccount Then" skips
        ''' both when the flag is False and when it was never set; test HasValue to tell the two
        ''' apart.
        ''' </summary>
        Public Overridable Property TransferToAccount() As Boolean?
            Get
                Dim result = Me._TransferToAccount
                Return result
            End Get
            Set(ByVal Value As Boolean?)
                Me._TransferToAccount = Value
            End Set
        End Property

        Public Overridable Property DirectWithdrawal() As Boolean?
            Get
                Dim result = Me._DirectWithdrawal
                Return result
            End Get
            Set(ByVal Value As Boolean?)
                Me._DirectWithdrawal = Value
            End Set
        End Property

        ''' <summary>
        ''' Same three-state rule as the other flags: Nothing here is not the same as False,
        ''' although an If condition treats them alike.
        ''' </summary>
        Public Overridable Property PrematuredAllowed() As Boolean?
            Get
                Dim result = Me._PrematuredAllowed
                Return result
            End Get
            Set(ByVal Value As Boolean?)
                Me._PrematuredAllowed = Value
            End Set
        End Property

        Public Overridable Property Payable() As Boolean?
            Get
                Dim result = Me._Payable
                Return result
            End Get
            Set(ByVal Value As Boolean?)
                Me._Payable = Value
            End Set
        End Property

        Public Overridable Property PreviousCalculationRequired() As Boolean?
            Get
                Dim result = Me._PreviousCalculationRequired
                Return result
            End Get
            Set(ByVal Value As Boolean?)
                Me._PreviousCalculationRequired = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit fields are not filled in automatically; CreatedBy and CreatedOn stay Nothing
        ''' unless the caller sets them.
        ''' </summary>
        Public Overridable Property CreatedBy() As Integer?
            Get
                Dim result = Me._CreatedBy
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Stores exactly the Date it is given; no time zone or precision adjustment happens in
        ''' this class.
        ''' </summary>
        Public Overridable Property CreatedOn() As Date?
            Get
                Dim result = Me._CreatedOn
                Return result
            End Get
            Set(ByVal Value As Date?)
                Me._CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Dim result = Me._LastModifiedBy
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Setting other properties does not touch LastModifiedOn or LastModifiedBy; callers must
        ''' update them themselves.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As Date?
            Get
                Dim result = Me._LastModifiedOn
                Return result
            End Get
            Set(ByVal Value As Date?)
                Me._LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' When EffectiveFrom is Nothing, a comparison such as "d &gt;= x.EffectiveFrom" gives
        ''' Nothing, and an If treats that as False.
        ''' </summary>
        Public Overridable Property EffectiveFrom() As Date?
            Get
                Dim result = Me._EffectiveFrom
                Return result
            End Get
            Set(ByVal Value As Date?)
                Me._EffectiveFrom = Value
            End Set
        End Property

        ''' <summary>
        ''' Not checked against EffectiveFrom; both ends are optional and independent.
        ''' </summary>
        Public Overridable Property EffectiveTo() As Date?
            Get
                Dim result = Me._EffectiveTo
                Return result
            End Get
            Set(ByVal Value As Date?)
                Me._EffectiveTo = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as a raw integer; nothing in this class uses it to compound interest.
        ''' </summary>
        Public Overridable Property CompoundingFrequency() As Integer?
            Get
                Dim result = Me._CompoundingFrequency
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._CompoundingFrequency = Value
            End Set
        End Property

        Public Overridable Property ProvisionAfterExpiry() As Boolean?
            Get
                Dim result = Me._ProvisionAfterExpiry
                Return result
            End Get
            Set(ByVal Value As Boolean?)
                Me._ProvisionAfterExpiry = Value
            End Set
        End Property

        ''' <summary>
        ''' Returned exactly as set, with Nothing when unset; no rounding is applied.
        ''' </summary>
        Public Overridable Property Factor() As Decimal?
            Get
                Dim result = Me._Factor
                Return result
            End Get
            Set(ByVal Value As Decimal?)
                Me._Factor = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Links one deposit scheme to one account head. It declares no base type, so it does not
    ''' inherit AdEntity. Each property carries AdDbColumnInfo metadata describing its column.
    ''' </summary>
    Public Class d_DepositSchemeAccountHeadMapping

        ''' <summary>
        ''' The "Acount" spelling recurs in the property name and in the attribute's ColumnName
        ''' string. These are separate literals, so renaming the property leaves the ColumnName text
        ''' unchanged.
        ''' </summary>
        Private _DepositSchemeAcountHeadMappingId As System.Nullable(Of Integer)
        Private _AccountHeadId As System.Nullable(Of Integer)
        Private _DepositSchemeId As System.Nullable(Of Integer)
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of Date)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)

        ''' <summary>
        ''' Leaves all seven fields Nothing, including the key and both foreign keys.
        ''' </summary>
        Sub New()

        End Sub

        ''' <summary>
        ''' The first three parameters are all Integer?: mapping id, account head id, then scheme
        ''' id. Passing them in a different order compiles and stores the ids in the wrong fields.
        ''' </summary>
        Sub New(ByVal depositschemeacountheadmappingid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal depositschemeid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            _DepositSchemeAcountHeadMappingId = depositschemeacountheadmappingid
            _AccountHeadId = accountheadid
            _DepositSchemeId = depositschemeid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The metadata marks this column as the primary key, an identity and auto-increment,
        ''' read-only and not nullable. ColumnSize 4 matches a 4-byte SQL Server int.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepositSchemeAcountHeadMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DepositSchemeAcountHeadMappingId() As Integer?
            Get
                Dim result = Me._DepositSchemeAcountHeadMappingId
                Return result
            End Get
            Set(ByVal Value As Integer?)
                ' The attribute is only metadata, so this setter still assigns any value,
                ' including Nothing, despite IsReadOnly:=True.
                Me._DepositSchemeAcountHeadMappingId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared a non-nullable foreign key to g_AccountHead.AccountHeadId. The property is
        ''' Integer?, so it can hold Nothing in memory even though AllowDbNull is False.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Integer?
            Get
                Dim result = Me._AccountHeadId
                Return result
            End Get
            Set(ByVal Value As Integer?)
                ' No check here that the id exists in g_AccountHead; the assignment is
                ' unconditional.
                Me._AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared a non-nullable foreign key to d_DepositScheme.DepositSchemeId, the value
        ''' exposed by DepositSchemeId on the scheme class above.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepositSchemeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DepositSchemeId", FkTableName:="d_DepositScheme", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DepositSchemeId() As Integer?
            Get
                Dim result = Me._DepositSchemeId
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._DepositSchemeId = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the three id columns, the audit columns are declared AllowDbNull:=True, so
        ''' Nothing here matches the metadata.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Dim result = Me._CreatedBy
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a SQL Server datetime column. ColumnSize 8 is its byte width, and precision
        ''' 23 with scale 3 are the values SQL Server reports for that type.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Date?
            Get
                Dim result = Me._CreatedOn
                Return result
            End Get
            Set(ByVal Value As Date?)
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Same int metadata as CreatedBy: nullable, not a key, not a foreign key.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Dim result = Me._LastModifiedBy
                Return result
            End Get
            Set(ByVal Value As Integer?)
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime metadata as CreatedOn. Like every property in both classes, its getter
        ''' returns the stored value without touching it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Date?
            Get
                Dim result = Me._LastModifiedOn
                Return result
            End Get
            Set(ByVal Value As Date?)
                Me._LastModifiedOn = Value
            End Set
        End Property

    End Class
End Namespace
