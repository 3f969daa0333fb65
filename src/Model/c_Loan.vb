' Holds one loan row as a plain data object: 69 private nullable fields, a positional constructor
' that fills all of them, and one Overridable property per field that reads and writes that field
' unchanged. Values come in through the full constructor or through the setters after the empty
' constructor, and go out through the getters. No member computes, validates, converts or links
' one value to another. The AdDbColumnInfo attribute on each property records that column's name,
' database type, size, nullability, key, identity, default and foreign-key target. Adding or
' renaming a column means keeping the field, the constructor parameter, the property and its
' attribute in step.
Namespace Model

''' <summary>
''' Inherits AdEntity and adds no behaviour beyond storage. The only rules attached to a value are
''' the ones declared in each property's AdDbColumnInfo attribute; the class itself never enforces
''' them.
''' </summary>
Public Class c_Loan
	Inherits AdEntity

#Region "Base Class Member"
#Region "Variables"
	''' <summary>
	''' Every field is either a System.Nullable value or a String. An instance built with the empty
	''' constructor therefore starts with all 69 fields at Nothing, including those whose columns
	''' are declared AllowDbNull:=False.
	''' </summary>
	Private _LoanId As System.Nullable(Of Integer)
	Private _AccountId As System.Nullable(Of Integer)
	Private _SavingAccountId As System.Nullable(Of Integer)
	Private _LoanSchemeId As System.Nullable(Of Integer)
	Private _LoanCaseId As System.Nullable(Of Integer)
	''' <summary>
	''' A plain String reference. Nothing and an empty string are distinct values here, and nothing
	''' in the class turns one into the other.
	''' </summary>
	Private _LoanCaseNumber As String
	Private _ApplicationDate As System.Nullable(Of Date)
	Private _AppraisalSanctionDate As System.Nullable(Of Date)
	Private _PreTakeOffDate As System.Nullable(Of Date)
	Private _LegalDepartmentSanctionDate As System.Nullable(Of Date)
	Private _DisbursementAdviceDate As System.Nullable(Of Date)
	Private _DisbursementDate As System.Nullable(Of Date)
	Private _ApprovalDate As System.Nullable(Of Date)
	Private _LoanTypeId As System.Nullable(Of Integer)
	Private _LoanPeriod As System.Nullable(Of Integer)
	Private _FirstPrincipleDueDate As System.Nullable(Of Date)
	Private _FirstInterestDueDate As System.Nullable(Of Date)
	Private _ExpiryDate As System.Nullable(Of Date)
	''' <summary>
	''' The Decimal fields map to money columns, except _ExtraInterestRate, which maps to a numeric
	''' column. The in-memory type is wider than either, so the limits only apply once a value is
	''' written to the table.
	''' </summary>
	Private _LoanAmount As System.Nullable(Of Decimal)
	Private _DisbursementAmount As System.Nullable(Of Decimal)
	Private _InterestCalculationMethod As System.Nullable(Of Integer)
	Private _InstallmentAppliedFrequency As System.Nullable(Of Integer)
	Private _InstallmentAmount As System.Nullable(Of Decimal)
	''' <summary>
	''' The four NPA fields are declared side by side but are independent. Changing _NPAFlag leaves
	''' the default date, health code and mark date exactly as they were.
	''' </summary>
	Private _NPAFlag As System.Nullable(Of Boolean)
	Private _NPADefaultDate As System.Nullable(Of Date)
	Private _NPAHealthCode As System.Nullable(Of Integer)
	Private _NPAMarkDate As System.Nullable(Of Date)
	Private _PrincipleMoratoriumPeriod As System.Nullable(Of Integer)
	Private _InterestMoratoriumPeriod As System.Nullable(Of Integer)
	Private _MoratoriumPeriodUnit As String
	Private _MoratoriumPrincipleAmount As System.Nullable(Of Decimal)
	Private _MoratoriumInterestAmount As System.Nullable(Of Decimal)
	Private _MoratoriumExpiryDate As System.Nullable(Of Date)
	Private _OverdueAmount As System.Nullable(Of Decimal)
	Private _PrincipleInstallmentAmount As System.Nullable(Of Decimal)
	Private _InterestInstallmentAmount As System.Nullable(Of Decimal)
	Private _LoanMarginAmount As System.Nullable(Of Decimal)
	Private _LoanMarginPercent As System.Nullable(Of Decimal)
	Private _DoReschedule As System.Nullable(Of Boolean)
	Private _IsManualEMIChart As System.Nullable(Of Boolean)
	''' <summary>
	''' None of the four audit fields is filled automatically. They hold whatever the caller passes
	''' to the constructor or sets through the properties.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Integer)
	Private _CreatedOn As System.Nullable(Of Date)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of Date)
	Private _PriorityId As System.Nullable(Of Integer)
	Private _CommunityId As System.Nullable(Of Integer)
	Private _WeakerSectionId As System.Nullable(Of Integer)
	Private _IsSubsidy As System.Nullable(Of Boolean)
	Private _BankDirectorId As System.Nullable(Of Integer)
	Private _RelationId As System.Nullable(Of Integer)
	Private _IsOnPLR As System.Nullable(Of Boolean)
	''' <summary>
	''' _PLR is an Integer while _ExtraInterestRate is a Decimal. Only the latter can hold a
	''' fraction such as 0.75.
	''' </summary>
	Private _PLR As System.Nullable(Of Integer)
	Private _LoanPurposeId As System.Nullable(Of Integer)
	Private _InterestRateRuleId As System.Nullable(Of Integer)
	Private _ExtraInterestRate As System.Nullable(Of Decimal)
	Private _BoardResolutionNo As System.Nullable(Of Integer)
	Private _BoardResolutionDate As System.Nullable(Of Date)
	''' <summary>
	''' The upper-case field name matches the column name in its attribute and is kept as it stands.
	''' </summary>
	Private _ISINTERESTUNAPPLIED As System.Nullable(Of Boolean)
	Private _IsPriority As System.Nullable(Of Boolean)
	Private _IsSecured As System.Nullable(Of Boolean)
	Private _SecurityTypeId As System.Nullable(Of Integer)
	Private _IndustryId As System.Nullable(Of Integer)
	Private _CurrentAcId As System.Nullable(Of Integer)
	Private _IsExcludeFromNPA As System.Nullable(Of Boolean)
	Private _PrinRepayFreq As System.Nullable(Of Integer)
	Private _IntRepayFreq As System.Nullable(Of Integer)
	''' <summary>
	''' The lower-case name matches the column name "comfreq" in the attribute.
	''' </summary>
	Private _comfreq As System.Nullable(Of Integer)
	Private _AppliedAmount As System.Nullable(Of Decimal)
	Private _LoanAgainstType As System.Nullable(Of Integer)
#End Region
	''' <summary>
	''' Leaves every field at Nothing. Callers using this overload must set each property whose
	''' column is declared not-null before the values are persisted, because nothing in this class
	''' does it for them.
	''' </summary>
	Public Sub New()

	End Sub

	''' <summary>
	''' Takes one argument per field, 69 in all, in exactly the order the fields are declared. Many
	''' neighbouring parameters share a type, so swapping two adjacent arguments still compiles. For
	''' example, passing loanamount and disbursementamount (both Nullable(Of Decimal)) in the wrong
	''' order silently stores each amount in the other's field. VB named arguments make such a
	''' mix-up visible at the call site.
	''' </summary>
	Public Sub New(ByVal loanid As System.Nullable(Of Integer), _
		ByVal accountid As System.Nullable(Of Integer), _
		ByVal savingaccountid As System.Nullable(Of Integer), _
		ByVal loanschemeid As System.Nullable(Of Integer), _
		ByVal loancaseid As System.Nullable(Of Integer), _
		ByVal loancasenumber As String, _
		ByVal applicationdate As System.Nullable(Of Date), _
		ByVal appraisalsanctiondate As System.Nullable(Of Date), _
		ByVal pretakeoffdate As System.Nullable(Of Date), _
		ByVal legaldepartmentsanctiondate As System.Nullable(Of Date), _
		ByVal disbursementadvicedate As System.Nullable(Of Date), _
		ByVal disbursementdate As System.Nullable(Of Date), _
		ByVal approvaldate As System.Nullable(Of Date), _
		ByVal loantypeid As System.Nullable(Of Integer), _
		ByVal loanperiod As System.Nullable(Of Integer), _
		ByVal firstprincipleduedate As System.Nullable(Of Date), _
		ByVal firstinterestduedate As System.Nullable(Of Date), _
		ByVal expirydate As System.Nullable(Of Date), _
		ByVal loanamount As System.Nullable(Of Decimal), _
		ByVal disbursementamount As System.Nullable(Of Decimal), _
		ByVal interestcalculationmethod As System.Nullable(Of Integer), _
		ByVal installmentappliedfrequency As System.Nullable(Of Integer), _
		ByVal installmentamount As System.Nullable(Of Decimal), _
		ByVal npaflag As System.Nullable(Of Boolean), _
		ByVal npadefaultdate As System.Nullable(Of Date), _
		ByVal npahealthcode As System.Nullable(Of Integer), _
		ByVal npamarkdate As System.Nullable(Of Date), _
		ByVal principlemoratoriumperiod As System.Nullable(Of Integer), _
		ByVal interestmoratoriumperiod As System.Nullable(Of Integer), _
		ByVal moratoriumperiodunit As String, _
		ByVal moratoriumprincipleamount As System.Nullable(Of Decimal), _
		ByVal moratoriuminterestamount As System.Nullable(Of Decimal), _
		ByVal moratoriumexpirydate As System.Nullable(Of Date), _
		ByVal overdueamount As System.Nullable(Of Decimal), _
		ByVal principleinstallmentamount As System.Nullable(Of Decimal), _
		ByVal interestinstallmentamount As System.Nullable(Of Decimal), _
		ByVal loanmarginamount As System.Nullable(Of Decimal), _
		ByVal loanmarginpercent As System.Nullable(Of Decimal), _
		ByVal doreschedule As System.Nullable(Of Boolean), _
		ByVal ismanualemichart As System.Nullable(Of Boolean), _
		ByVal createdby As System.Nullable(Of Integer), _
		ByVal createdon As System.Nullable(Of Date), _
		ByVal lastmodifiedby As System.Nullable(Of Integer), _
		ByVal lastmodifiedon As System.Nullable(Of Date), _
		ByVal priorityid As System.Nullable(Of Integer), _
		ByVal communityid As System.Nullable(Of Integer), _
		ByVal weakersectionid As System.Nullable(Of Integer), _
		ByVal issubsidy As System.Nullable(Of Boolean), _
		ByVal bankdirectorid As System.Nullable(Of Integer), _
		ByVal relationid As System.Nullable(Of Integer), _
		ByVal isonplr As System.Nullable(Of Boolean), _
		ByVal plr As System.Nullable(Of Integer), _
		ByVal loanpurposeid As System.Nullable(Of Integer), _
		ByVal interestrateruleid As System.Nullable(Of Integer), _
		ByVal extrainterestrate As System.Nullable(Of Decimal), _
		ByVal boardresolutionno As System.Nullable(Of Integer), _
		ByVal boardresolutiondate As System.Nullable(Of Date), _
		ByVal isinterestunapplied As System.Nullable(Of Boolean), _
		ByVal ispriority As System.Nullable(Of Boolean), _
		ByVal issecured As System.Nullable(Of Boolean), _
		ByVal securitytypeid As System.Nullable(Of Integer), _
		ByVal industryid As System.Nullable(Of Integer), _
		ByVal currentacid As System.Nullable(Of Integer), _
		ByVal isexcludefromnpa As System.Nullable(Of Boolean), _
		ByVal prinrepayfreq As System.Nullable(Of Integer), _
		ByVal intrepayfreq As System.Nullable(Of Integer), _
		ByVal comfreq As System.Nullable(Of Integer), _
		ByVal appliedamount As System.Nullable(Of Decimal), _
		ByVal loanagainsttype As System.Nullable(Of Integer))

		' The assignments run in declaration order with no checks or conversions. Each argument,
		' including Nothing, lands unchanged in its field, and every field receives the same-named
		' parameter.
		Me._LoanId = loanid
		Me._AccountId = accountid
		Me._SavingAccountId = savingaccountid
		Me._LoanSchemeId = loanschemeid
		Me._LoanCaseId = loancaseid
		' Stores the string reference as given. No trimming, length check or null-to-empty
		' substitution happens here, so a too-long case number is only caught, if at all, when it
		' reaches the varchar(50) column.
		Me._LoanCaseNumber = loancasenumber
		Me._ApplicationDate = applicationdate
		Me._AppraisalSanctionDate = appraisalsanctiondate
		Me._PreTakeOffDate = pretakeoffdate
		Me._LegalDepartmentSanctionDate = legaldepartmentsanctiondate
		Me._DisbursementAdviceDate = disbursementadvicedate
		Me._DisbursementDate = disbursementdate
		Me._ApprovalDate = approvaldate
		Me._LoanTypeId = loantypeid
		Me._LoanPeriod = loanperiod
		Me._FirstPrincipleDueDate = firstprincipleduedate
		Me._FirstInterestDueDate = firstinterestduedate
		Me._ExpiryDate = expirydate
		' Amount arguments are copied as Decimal values with full precision. Any rounding to the
		' money column's four decimal places happens only when the value is stored.
		Me._LoanAmount = loanamount
		Me._DisbursementAmount = disbursementamount
		Me._InterestCalculationMethod = interestcalculationmethod
		Me._InstallmentAppliedFrequency = installmentappliedfrequency
		Me._InstallmentAmount = installmentamount
		Me._NPAFlag = npaflag
		Me._NPADefaultDate = npadefaultdate
		Me._NPAHealthCode = npahealthcode
		Me._NPAMarkDate = npamarkdate
		Me._PrincipleMoratoriumPeriod = principlemoratoriumperiod
		Me._InterestMoratoriumPeriod = interestmoratoriumperiod
		Me._MoratoriumPeriodUnit = moratoriumperiodunit
		Me._MoratoriumPrincipleAmount = moratoriumprincipleamount
		Me._MoratoriumInterestAmount = moratoriuminterestamount
		Me._MoratoriumExpiryDate = moratoriumexpirydate
		Me._OverdueAmount = overdueamount
		Me._PrincipleInstallmentAmount = principleinstallmentamount
		Me._InterestInstallmentAmount = interestinstallmentamount
		Me._LoanMarginAmount = loanmarginamount
		Me._LoanMarginPercent = loanmarginpercent
		Me._DoReschedule = doreschedule
		Me._IsManualEMIChart = ismanualemichart
		' The audit arguments are taken as passed. A caller that supplies Nothing for createdon
		' gets Nothing back from CreatedOn, not the current time.
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._PriorityId = priorityid
		Me._CommunityId = communityid
		Me._WeakerSectionId = weakersectionid
		Me._IsSubsidy = issubsidy
		Me._BankDirectorId = bankdirectorid
		Me._RelationId = relationid
		Me._IsOnPLR = isonplr
		Me._PLR = plr
		Me._LoanPurposeId = loanpurposeid
		Me._InterestRateRuleId = interestrateruleid
		Me._ExtraInterestRate = extrainterestrate
		Me._BoardResolutionNo = boardresolutionno
		Me._BoardResolutionDate = boardresolutiondate
		Me._ISINTERESTUNAPPLIED = isinterestunapplied
		Me._IsPriority = ispriority
		Me._IsSecured = issecured
		Me._SecurityTypeId = securitytypeid
		Me._IndustryId = industryid
		Me._CurrentAcId = currentacid
		Me._IsExcludeFromNPA = isexcludefromnpa
		Me._PrinRepayFreq = prinrepayfreq
		Me._IntRepayFreq = intrepayfreq
		Me._comfreq = comfreq
		Me._AppliedAmount = appliedamount
		' The final assignment completes the set. After this line every one of the 69 fields
		' reflects its argument, and no other initialisation follows.
		Me._LoanAgainstType = loanagainsttype

	End Sub

#Region "Properties"
	''' <summary>
	''' Marked as primary key, identity and auto-increment, with IsReadOnly:=True and
	''' AllowDbNull:=False. The setter below still stores any value, so the read-only and identity
	''' marks are metadata only at this level. An instance from the empty constructor carries
	''' Nothing here, which the Nullable type allows even though the column does not.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanId() As System.Nullable(Of Integer)
		Get
			' Returns the field directly, with no lazy loading or default substitution. A property
			' that was never set reads as Nothing, and the same holds for every getter in this
			' class.
			Return Me._LoanId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			' The property is Overridable, so a subclass could add checks in this setter. This
			' base setter adds none, matching every other setter in the class.
			Me._LoanId = Value
		End Set
	End Property

	''' <summary>
	''' A foreign key to AccountId in b_Account, declared not-null, so a loan row cannot be stored
	''' without it. The Nullable type still lets Nothing in; only the attribute records that the
	''' column refuses it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AccountId() As System.Nullable(Of Integer)
		Get
			Return Me._AccountId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._AccountId = Value
		End Set
	End Property

	''' <summary>
	''' A second reference into b_Account.AccountId, this one nullable. AccountId, SavingAccountId
	''' and CurrentAcId all point at the same table and column, so the metadata alone does not tell
	''' the three roles apart; only the property names do.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SavingAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property SavingAccountId() As System.Nullable(Of Integer)
		Get
			Return Me._SavingAccountId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._SavingAccountId = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark, so unlike AccountId the metadata ties it to no
	''' table. Any Integer is accepted and kept, including zero or a negative value.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanSchemeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanSchemeId() As System.Nullable(Of Integer)
		Get
			Return Me._LoanSchemeId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LoanSchemeId = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark. It sits beside LoanCaseNumber, a separate varchar
	''' column, and nothing here keeps the two consistent; setting one leaves the other untouched.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanCaseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanCaseId() As System.Nullable(Of Integer)
		Get
			Return Me._LoanCaseId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LoanCaseId = Value
		End Set
	End Property

	''' <summary>
	''' Declared varchar with ColumnSize 50. A case number of 51 characters is longer than the
	''' column, and the setter neither trims nor checks its length. varchar is a non-Unicode type in
	''' SQL Server, so characters outside the column's code page may not survive a round trip.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="LoanCaseNumber", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property LoanCaseNumber() As String
		Get
			Return Me._LoanCaseNumber
		End Get
		Set(ByVal Value As String)
			Me._LoanCaseNumber = Value
		End Set
	End Property

	''' <summary>
	''' Declared datetime and not nullable. SQL Server datetime covers a narrower range than .NET
	''' Date, so Date.MinValue lies outside it. Leaving the property as Nothing instead conflicts
	''' with AllowDbNull:=False.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ApplicationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property ApplicationDate() As System.Nullable(Of Date)
		Get
			Return Me._ApplicationDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._ApplicationDate = Value
		End Set
	End Property

	''' <summary>
	''' Nullable. Of the seven dates from ApplicationDate to ApprovalDate, only ApplicationDate,
	''' DisbursementDate and ApprovalDate are declared not-null. The class imposes no order among
	''' them: an ApprovalDate earlier than ApplicationDate is stored exactly as given.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="AppraisalSanctionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property AppraisalSanctionDate() As System.Nullable(Of Date)
		Get
			Return Me._AppraisalSanctionDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._AppraisalSanctionDate = Value
		End Set
	End Property

	''' <summary>
	''' datetime keeps time of day only to increments of .000, .003 or .007 seconds. A Date set here
	''' with finer ticks will not read back identical after saving, so an equality check against the
	''' in-memory original can fail.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PreTakeOffDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property PreTakeOffDate() As System.Nullable(Of Date)
		Get
			Return Me._PreTakeOffDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._PreTakeOffDate = Value
		End Set
	End Property

	''' <summary>
	''' Nullable, like the other sanction dates. Code reading it must check HasValue before using
	''' .Value, because reading .Value on a Nullable holding Nothing throws
	''' InvalidOperationException.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LegalDepartmentSanctionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LegalDepartmentSanctionDate() As System.Nullable(Of Date)
		Get
			Return Me._LegalDepartmentSanctionDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._LegalDepartmentSanctionDate = Value
		End Set
	End Property

	''' <summary>
	''' Nullable. GetValueOrDefault on an unset value returns Date.MinValue rather than failing, so
	''' code that formats this date that way shows Date.MinValue instead of a blank.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DisbursementAdviceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property DisbursementAdviceDate() As System.Nullable(Of Date)
		Get
			Return Me._DisbursementAdviceDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._DisbursementAdviceDate = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null, with no declared default. Any path that saves a loan must give this
	''' property a value even when other dates in the lifecycle are still Nothing.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DisbursementDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property DisbursementDate() As System.Nullable(Of Date)
		Get
			Return Me._DisbursementDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._DisbursementDate = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null like DisbursementDate. The property itself happily holds Nothing, so the
	''' not-null rule lives only in this attribute.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ApprovalDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property ApprovalDate() As System.Nullable(Of Date)
		Get
			Return Me._ApprovalDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._ApprovalDate = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark. The meaning of its values is not defined in this
	''' class, and no lookup is performed.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanTypeId() As System.Nullable(Of Integer)
		Get
			Return Me._LoanTypeId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LoanTypeId = Value
		End Set
	End Property

	''' <summary>
	''' A not-null int. The metadata gives no unit, and the class does not relate it to ExpiryDate
	''' or to the moratorium periods, so changing LoanPeriod updates none of them.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanPeriod() As System.Nullable(Of Integer)
		Get
			Return Me._LoanPeriod
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LoanPeriod = Value
		End Set
	End Property

	''' <summary>
	''' Principal and interest each carry their own first due date, so the two schedules can start
	''' on different days. Both columns are nullable and independent of each other.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FirstPrincipleDueDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property FirstPrincipleDueDate() As System.Nullable(Of Date)
		Get
			Return Me._FirstPrincipleDueDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._FirstPrincipleDueDate = Value
		End Set
	End Property

	''' <summary>
	''' Nullable and set independently. Assigning FirstPrincipleDueDate does not copy into this
	''' property, even when the two schedules are meant to coincide.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FirstInterestDueDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property FirstInterestDueDate() As System.Nullable(Of Date)
		Get
			Return Me._FirstInterestDueDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._FirstInterestDueDate = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null. The class never derives it from a start date and LoanPeriod, so a caller
	''' changing LoanPeriod must also set ExpiryDate itself if the two are to agree.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property ExpiryDate() As System.Nullable(Of Date)
		Get
			Return Me._ExpiryDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._ExpiryDate = Value
		End Set
	End Property

	''' <summary>
	''' Stored as SQL money, which keeps four decimal places. A Decimal such as 1000.123456 cannot
	''' keep all its digits once saved. The .NET Decimal range is also wider than money's, so very
	''' large values can exceed the column.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="LoanAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property LoanAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._LoanAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._LoanAmount = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null money. There is no check against LoanAmount: LoanAmount 50000 with
	''' DisbursementAmount 60000 is accepted here without complaint.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="DisbursementAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property DisbursementAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._DisbursementAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._DisbursementAmount = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int code. No enumeration is tied to it in this class, so any Integer is kept as
	''' set, and what each value selects is decided elsewhere.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InterestCalculationMethod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property InterestCalculationMethod() As System.Nullable(Of Integer)
		Get
			Return Me._InterestCalculationMethod
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._InterestCalculationMethod = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int, separate from PrinRepayFreq, IntRepayFreq and comfreq. Nothing here relates
	''' these four frequency-like columns or keeps them in agreement.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InstallmentAppliedFrequency", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property InstallmentAppliedFrequency() As System.Nullable(Of Integer)
		Get
			Return Me._InstallmentAppliedFrequency
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._InstallmentAppliedFrequency = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null money and never derived. Setting PrincipleInstallmentAmount to 800 and
	''' InterestInstallmentAmount to 200 does not make this property 1000; it keeps whatever was
	''' last assigned.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InstallmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property InstallmentAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._InstallmentAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._InstallmentAmount = Value
		End Set
	End Property

	''' <summary>
	''' A bit column declared not-null, with no declared default, unlike DoReschedule,
	''' IsManualEMIChart and IsSubsidy. Nullable(Of Boolean) has three states while a not-null bit
	''' has two, so leaving this Nothing gives no fallback in the metadata.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="NPAFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property NPAFlag() As System.Nullable(Of Boolean)
		Get
			Return Me._NPAFlag
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._NPAFlag = Value
		End Set
	End Property

	''' <summary>
	''' Nullable. Its column accepts null independently of NPAFlag, so a loan with NPAFlag False may
	''' still carry a date here if one was set earlier.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="NPADefaultDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property NPADefaultDate() As System.Nullable(Of Date)
		Get
			Return Me._NPADefaultDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._NPADefaultDate = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int code with no foreign-key mark and no value range declared. Zero and Nothing
	''' are distinct: Nothing maps to null, while zero is a stored value.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NPAHealthCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property NPAHealthCode() As System.Nullable(Of Integer)
		Get
			Return Me._NPAHealthCode
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._NPAHealthCode = Value
		End Set
	End Property

	''' <summary>
	''' Nullable, and set only by callers. Turning NPAFlag to True does not stamp this date or
	''' change any of the other NPA fields.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="NPAMarkDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property NPAMarkDate() As System.Nullable(Of Date)
		Get
			Return Me._NPAMarkDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._NPAMarkDate = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int period. Its unit is not part of this column; a single MoratoriumPeriodUnit
	''' string sits beside this and InterestMoratoriumPeriod.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PrincipleMoratoriumPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PrincipleMoratoriumPeriod() As System.Nullable(Of Integer)
		Get
			Return Me._PrincipleMoratoriumPeriod
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._PrincipleMoratoriumPeriod = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int, independent of PrincipleMoratoriumPeriod. The two can hold different
	''' lengths, such as 6 and 3, and nothing here aligns them.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InterestMoratoriumPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property InterestMoratoriumPeriod() As System.Nullable(Of Integer)
		Get
			Return Me._InterestMoratoriumPeriod
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._InterestMoratoriumPeriod = Value
		End Set
	End Property

	''' <summary>
	''' Free text, declared varchar with ColumnSize 30, and nullable. Because it is a string rather
	''' than a code, any spelling is accepted. A 31-character value exceeds the column, and the
	''' setter does not check it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="MoratoriumPeriodUnit", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property MoratoriumPeriodUnit() As String
		Get
			Return Me._MoratoriumPeriodUnit
		End Get
		Set(ByVal Value As String)
			Me._MoratoriumPeriodUnit = Value
		End Set
	End Property

	''' <summary>
	''' Nullable money, stored to four decimal places. It is not computed from
	''' PrincipleMoratoriumPeriod or any amount field, so it holds only what was assigned.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MoratoriumPrincipleAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property MoratoriumPrincipleAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._MoratoriumPrincipleAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._MoratoriumPrincipleAmount = Value
		End Set
	End Property

	''' <summary>
	''' Nullable money, kept apart from MoratoriumPrincipleAmount. The class never sums the two or
	''' compares them with OverdueAmount.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MoratoriumInterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property MoratoriumInterestAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._MoratoriumInterestAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._MoratoriumInterestAmount = Value
		End Set
	End Property

	''' <summary>
	''' Nullable. It is not derived from the moratorium periods and unit, so changing
	''' PrincipleMoratoriumPeriod from 6 to 3 leaves this date where it was.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="MoratoriumExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property MoratoriumExpiryDate() As System.Nullable(Of Date)
		Get
			Return Me._MoratoriumExpiryDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._MoratoriumExpiryDate = Value
		End Set
	End Property

	''' <summary>
	''' Nullable money. Nothing and 0 are distinct: Nothing maps to a null column while 0 is a
	''' stored zero. Code that totals overdue amounts must decide how to treat Nothing, since adding
	''' Nothing to a Nullable(Of Decimal) yields Nothing in VB.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="OverdueAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property OverdueAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._OverdueAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._OverdueAmount = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null money. It carries no link to InstallmentAmount, so the caller is
	''' responsible for keeping the three installment figures consistent.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="PrincipleInstallmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property PrincipleInstallmentAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._PrincipleInstallmentAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._PrincipleInstallmentAmount = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null money, like PrincipleInstallmentAmount. Leaving either at Nothing breaks
	''' the column's not-null rule even though the property accepts it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="InterestInstallmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property InterestInstallmentAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._InterestInstallmentAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._InterestInstallmentAmount = Value
		End Set
	End Property

	''' <summary>
	''' Nullable money. It is not derived from LoanMarginPercent and LoanAmount; a margin of 12500
	''' on a 100000 loan appears here only if the caller sets it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="LoanMarginAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property LoanMarginAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._LoanMarginAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._LoanMarginAmount = Value
		End Set
	End Property

	''' <summary>
	''' A percentage held in a money column, so it keeps four decimal places: 12.5 is stored as
	''' 12.5000. Nothing links it to LoanMarginAmount, and neither value updates the other.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="LoanMarginPercent", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property LoanMarginPercent() As System.Nullable(Of Decimal)
		Get
			Return Me._LoanMarginPercent
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._LoanMarginPercent = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null with HasDefaultValue True and DefaultValue 0. The property defaults to
	''' Nothing in memory, not False, so the zero default exists only in the metadata.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="DoReschedule", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property DoReschedule() As System.Nullable(Of Boolean)
		Get
			Return Me._DoReschedule
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._DoReschedule = Value
		End Set
	End Property

	''' <summary>
	''' Declared not-null with a declared default of 0, like DoReschedule. Reading it before
	''' anything is set returns Nothing, and the getter does not apply the declared default.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsManualEMIChart", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsManualEMIChart() As System.Nullable(Of Boolean)
		Get
			Return Me._IsManualEMIChart
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._IsManualEMIChart = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark, so the metadata names no table for the id it holds.
	''' No value is filled in on creation.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' Nullable datetime. The class never stamps it, so a row saved from an instance where
	''' CreatedOn is Nothing carries null unless something else supplies the time.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of Date)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int, not maintained by any setter. Changing another property does not record who
	''' changed it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' Nullable and not touched by any other setter. Modifying LoanAmount, for example, leaves
	''' LastModifiedOn unchanged in this object.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._LastModifiedOn = Value
		End Set
	End Property

	''' <summary>
	''' PriorityId (int) and IsPriority (bit) are separate columns. Setting one leaves the other
	''' unchanged, so the two can disagree.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PriorityId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PriorityId() As System.Nullable(Of Integer)
		Get
			Return Me._PriorityId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._PriorityId = Value
		End Set
	End Property

	''' <summary>
	''' A foreign key to CommunityId in c_Community, nullable. A value that has no matching row is
	''' still accepted by the property; only the database relation can reject it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CommunityId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CommunityId", FkTableName:="c_Community", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CommunityId() As System.Nullable(Of Integer)
		Get
			Return Me._CommunityId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._CommunityId = Value
		End Set
	End Property

	''' <summary>
	''' A foreign key to WeakerSectionId in c_WeakerSection, nullable. As with CommunityId, Nothing
	''' means no reference at all.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="WeakerSectionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="WeakerSectionId", FkTableName:="c_WeakerSection", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property WeakerSectionId() As System.Nullable(Of Integer)
		Get
			Return Me._WeakerSectionId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._WeakerSectionId = Value
		End Set
	End Property

	''' <summary>
	''' Nullable bit with HasDefaultValue True and DefaultValue 0. Unlike DoReschedule it also
	''' allows null, so Nothing, False and True are all legitimate column states.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsSubsidy", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsSubsidy() As System.Nullable(Of Boolean)
		Get
			Return Me._IsSubsidy
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._IsSubsidy = Value
		End Set
	End Property

	''' <summary>
	''' A foreign key to BankDirectorId in g_BankDirectors, nullable. It sits next to RelationId,
	''' which carries no foreign-key mark.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BankDirectorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BankDirectorId", FkTableName:="g_BankDirectors", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property BankDirectorId() As System.Nullable(Of Integer)
		Get
			Return Me._BankDirectorId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._BankDirectorId = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark, unlike BankDirectorId beside it. The metadata ties
	''' it to no table and declares no range.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RelationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property RelationId() As System.Nullable(Of Integer)
		Get
			Return Me._RelationId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._RelationId = Value
		End Set
	End Property

	''' <summary>
	''' Nullable bit. It is independent of PLR: setting IsOnPLR to True leaves PLR as Nothing until
	''' it is assigned.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsOnPLR", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsOnPLR() As System.Nullable(Of Boolean)
		Get
			Return Me._IsOnPLR
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._IsOnPLR = Value
		End Set
	End Property

	''' <summary>
	''' An int column, so it holds whole numbers only. A value such as 9.75 cannot be represented
	''' here, whereas ExtraInterestRate, a numeric column, can hold 9.75 exactly.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PLR", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PLR() As System.Nullable(Of Integer)
		Get
			Return Me._PLR
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._PLR = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark. Its values are not checked against any list in this
	''' class.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanPurposeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanPurposeId() As System.Nullable(Of Integer)
		Get
			Return Me._LoanPurposeId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LoanPurposeId = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no foreign-key mark. The class applies no rule it might identify, and it
	''' does not combine it with ExtraInterestRate.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="InterestRateRuleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property InterestRateRuleId() As System.Nullable(Of Integer)
		Get
			Return Me._InterestRateRuleId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._InterestRateRuleId = Value
		End Set
	End Property

	''' <summary>
	''' Declared numeric with NumericPrecision 4 and NumericScale 2, so the column holds at most
	''' 99.99 and two decimal places. A value of 1.5 is stored as 1.50, while 100 or 123.45 have too
	''' many integer digits for the column.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ExtraInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
	Public Overridable Property ExtraInterestRate() As System.Nullable(Of Decimal)
		Get
			Return Me._ExtraInterestRate
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._ExtraInterestRate = Value
		End Set
	End Property

	''' <summary>
	''' An int, so a resolution number with letters cannot be held. Leading zeros are lost: 007
	''' becomes 7.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BoardResolutionNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property BoardResolutionNo() As System.Nullable(Of Integer)
		Get
			Return Me._BoardResolutionNo
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._BoardResolutionNo = Value
		End Set
	End Property

	''' <summary>
	''' Nullable and independent of BoardResolutionNo. A date can be set with no number, or a number
	''' with no date.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="BoardResolutionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property BoardResolutionDate() As System.Nullable(Of Date)
		Get
			Return Me._BoardResolutionDate
		End Get
		Set(ByVal Value As System.Nullable(Of Date))
			Me._BoardResolutionDate = Value
		End Set
	End Property

	''' <summary>
	''' Nullable bit whose upper-case name matches its column name exactly. Nothing, False and True
	''' are all allowed by the metadata.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="ISINTERESTUNAPPLIED", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property ISINTERESTUNAPPLIED() As System.Nullable(Of Boolean)
		Get
			Return Me._ISINTERESTUNAPPLIED
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._ISINTERESTUNAPPLIED = Value
		End Set
	End Property

	''' <summary>
	''' Nullable bit with no declared default, separate from the PriorityId column above.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsPriority", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsPriority() As System.Nullable(Of Boolean)
		Get
			Return Me._IsPriority
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._IsPriority = Value
		End Set
	End Property

	''' <summary>
	''' Nullable bit. It does not require SecurityTypeId: IsSecured True with SecurityTypeId Nothing
	''' is accepted here.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsSecured", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsSecured() As System.Nullable(Of Boolean)
		Get
			Return Me._IsSecured
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._IsSecured = Value
		End Set
	End Property

	''' <summary>
	''' A foreign key to SecurityTypeId in c_SecurityType, nullable. It is not cleared when
	''' IsSecured is set to False.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SecurityTypeId", FkTableName:="c_SecurityType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property SecurityTypeId() As System.Nullable(Of Integer)
		Get
			Return Me._SecurityTypeId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._SecurityTypeId = Value
		End Set
	End Property

	''' <summary>
	''' A foreign key to IndustryId in b_Industry, nullable. The property accepts any Integer, and
	''' only the database relation can reject an id with no matching row.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="IndustryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="IndustryId", FkTableName:="b_Industry", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property IndustryId() As System.Nullable(Of Integer)
		Get
			Return Me._IndustryId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._IndustryId = Value
		End Set
	End Property

	''' <summary>
	''' The third reference into b_Account.AccountId, after AccountId and SavingAccountId. The
	''' FkColumnName is AccountId even though the property is named CurrentAcId.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CurrentAcId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CurrentAcId() As System.Nullable(Of Integer)
		Get
			Return Me._CurrentAcId
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._CurrentAcId = Value
		End Set
	End Property

	''' <summary>
	''' Nullable bit, independent of NPAFlag. Setting this to True does not change NPAFlag or any
	''' other NPA field.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsExcludeFromNPA", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsExcludeFromNPA() As System.Nullable(Of Boolean)
		Get
			Return Me._IsExcludeFromNPA
		End Get
		Set(ByVal Value As System.Nullable(Of Boolean))
			Me._IsExcludeFromNPA = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int with no declared range or code list. Zero is stored as zero, and the class
	''' does not treat it as Nothing.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PrinRepayFreq", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PrinRepayFreq() As System.Nullable(Of Integer)
		Get
			Return Me._PrinRepayFreq
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._PrinRepayFreq = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int, set independently of PrinRepayFreq, so principal and interest frequencies
	''' can differ.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="IntRepayFreq", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property IntRepayFreq() As System.Nullable(Of Integer)
		Get
			Return Me._IntRepayFreq
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._IntRepayFreq = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int. The lower-case property name matches the column name "comfreq" exactly.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="comfreq", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property comfreq() As System.Nullable(Of Integer)
		Get
			Return Me._comfreq
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._comfreq = Value
		End Set
	End Property

	''' <summary>
	''' Nullable money, unlike the not-null LoanAmount. No check ties the two together, so an
	''' applied amount smaller or larger than LoanAmount is accepted as given.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="AppliedAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property AppliedAmount() As System.Nullable(Of Decimal)
		Get
			Return Me._AppliedAmount
		End Get
		Set(ByVal Value As System.Nullable(Of Decimal))
			Me._AppliedAmount = Value
		End Set
	End Property

	''' <summary>
	''' A nullable int code, and the last column in this class. Any new column would need a field, a
	''' constructor parameter and an attributed property added in the same order as these.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanAgainstType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanAgainstType() As System.Nullable(Of Integer)
		Get
			Return Me._LoanAgainstType
		End Get
		Set(ByVal Value As System.Nullable(Of Integer))
			Me._LoanAgainstType = Value
		End Set
	End Property

#End Region

#End Region

End Class

End Namespace
