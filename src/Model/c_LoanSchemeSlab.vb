' Holds one slab record of a loan scheme as seventeen nullable values: identifiers, interest and
' penal rates, an effective date window, amount and period bounds, and audit stamps. Values come
' in through the full constructor or through the property setters, and every property just reads
' or writes its own backing field. Nothing here checks ranges, the order of bounds or consistency
' between fields, so callers own those rules.
Namespace Model
	Public Class c_LoanSchemeSlab
		''' <summary>
		''' Leaves every field as Nothing, because each one is a nullable value type; a caller then
		''' sets only the properties it needs.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Assigns each argument to its field in the order of the parameter list. Many neighbouring
		''' parameters share a type (createdby and lastmodifiedby are both Int32?, fromamount and
		''' toamount are both Decimal?), so swapping two arguments still compiles and stores the
		''' wrong values without any error.
		''' </summary>
		Public Sub New(ByVal loanschemeslabid As System.Int32?, ByVal loanschemeid As System.Int32?, ByVal interestrate As System.Decimal?, ByVal penalinterestrate As System.Decimal?, ByVal effectivefrom As System.DateTime?, ByVal effectiveto As System.DateTime?, ByVal createdby As System.Int32?, ByVal createdon As System.DateTime?, ByVal lastmodifiedby As System.Int32?, ByVal lastmodifiedon As System.DateTime?, ByVal fromamount As System.Decimal?, ByVal toamount As System.Decimal?, ByVal fromperiod As System.Int32?, ByVal toperiod As System.Int32?, ByVal periodunit As System.Int32?, ByVal penalinterestrateafterexpiry As System.Decimal?, ByVal unutilizedinterestrate As System.Decimal?)
			Me._LoanSchemeSlabId = loanschemeslabid
			Me._LoanSchemeId = loanschemeid
			Me._InterestRate = interestrate
			Me._PenalInterestRate = penalinterestrate
			Me._EffectiveFrom = effectivefrom
			Me._EffectiveTo = effectiveto
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._FromAmount = fromamount
			Me._ToAmount = toamount
			Me._FromPeriod = fromperiod
			Me._ToPeriod = toperiod
			Me._PeriodUnit = periodunit
			Me._PenalInterestRateAfterExpiry = penalinterestrateafterexpiry
			Me._UnutilizedInterestRate = unutilizedinterestrate
		End Sub

		''' <summary>
		''' Every field is nullable, so Nothing marks a value that was never supplied; code reading
		''' these values must check HasValue before using .Value.
		''' </summary>
		Private _LoanSchemeSlabId As System.Int32?
		Private _LoanSchemeId As System.Int32?
		Private _InterestRate As System.Decimal?
		Private _PenalInterestRate As System.Decimal?
		Private _EffectiveFrom As System.DateTime?
		Private _EffectiveTo As System.DateTime?
		Private _CreatedBy As System.Int32?
		Private _CreatedOn As System.DateTime?
		Private _LastModifiedBy As System.Int32?
		Private _LastModifiedOn As System.DateTime?
		Private _FromAmount As System.Decimal?
		Private _ToAmount As System.Decimal?
		Private _FromPeriod As System.Int32?
		Private _ToPeriod As System.Int32?
		Private _PeriodUnit As System.Int32?
		Private _PenalInterestRateAfterExpiry As System.Decimal?
		Private _UnutilizedInterestRate As System.Decimal?

		''' <summary>
		''' Overridable lets a derived class replace any accessor; in this class the getter returns
		''' the field and the setter stores the value unchanged, with no validation or change
		''' notification.
		''' </summary>
		Public Overridable Property LoanSchemeSlabId As System.Int32?
			Get
				Return _LoanSchemeSlabId
			End Get
			Set(ByVal value As System.Int32?)
				_LoanSchemeSlabId = value
			End Set
		End Property
		Public Overridable Property LoanSchemeId As System.Int32?
			Get
				Return _LoanSchemeId
			End Get
			Set(ByVal value As System.Int32?)
				_LoanSchemeId = value
			End Set
		End Property
		Public Overridable Property InterestRate As System.Decimal?
			Get
				Return _InterestRate
			End Get
			Set(ByVal value As System.Decimal?)
				_InterestRate = value
			End Set
		End Property
		Public Overridable Property PenalInterestRate As System.Decimal?
			Get
				Return _PenalInterestRate
			End Get
			Set(ByVal value As System.Decimal?)
				_PenalInterestRate = value
			End Set
		End Property
		''' <summary>
		''' EffectiveFrom and EffectiveTo are stored independently; nothing stops EffectiveFrom from
		''' being later than EffectiveTo, and either one may be Nothing.
		''' </summary>
		Public Overridable Property EffectiveFrom As System.DateTime?
			Get
				Return _EffectiveFrom
			End Get
			Set(ByVal value As System.DateTime?)
				_EffectiveFrom = value
			End Set
		End Property
		Public Overridable Property EffectiveTo As System.DateTime?
			Get
				Return _EffectiveTo
			End Get
			Set(ByVal value As System.DateTime?)
				_EffectiveTo = value
			End Set
		End Property
		Public Overridable Property CreatedBy As System.Int32?
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As System.Int32?)
				_CreatedBy = value
			End Set
		End Property
		Public Overridable Property CreatedOn As System.DateTime?
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As System.DateTime?)
				_CreatedOn = value
			End Set
		End Property
		Public Overridable Property LastModifiedBy As System.Int32?
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As System.Int32?)
				_LastModifiedBy = value
			End Set
		End Property
		Public Overridable Property LastModifiedOn As System.DateTime?
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As System.DateTime?)
				_LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' FromAmount and ToAmount are also independent, so FromAmount 50000 with ToAmount 10000 is
		''' stored as given.
		''' </summary>
		Public Overridable Property FromAmount As System.Decimal?
			Get
				Return _FromAmount
			End Get
			Set(ByVal value As System.Decimal?)
				_FromAmount = value
			End Set
		End Property
		Public Overridable Property ToAmount As System.Decimal?
			Get
				Return _ToAmount
			End Get
			Set(ByVal value As System.Decimal?)
				_ToAmount = value
			End Set
		End Property
		''' <summary>
		''' FromPeriod and ToPeriod are plain integers; this class does not relate them to each
		''' other or to PeriodUnit.
		''' </summary>
		Public Overridable Property FromPeriod As System.Int32?
			Get
				Return _FromPeriod
			End Get
			Set(ByVal value As System.Int32?)
				_FromPeriod = value
			End Set
		End Property
		Public Overridable Property ToPeriod As System.Int32?
			Get
				Return _ToPeriod
			End Get
			Set(ByVal value As System.Int32?)
				_ToPeriod = value
			End Set
		End Property
		Public Overridable Property PeriodUnit As System.Int32?
			Get
				Return _PeriodUnit
			End Get
			Set(ByVal value As System.Int32?)
				_PeriodUnit = value
			End Set
		End Property
		Public Overridable Property PenalInterestRateAfterExpiry As System.Decimal?
			Get
				Return _PenalInterestRateAfterExpiry
			End Get
			Set(ByVal value As System.Decimal?)
				_PenalInterestRateAfterExpiry = value
			End Set
		End Property
		''' <summary>
		''' Follows the same pass-through pattern as the other properties; a new value needs a
		''' constructor parameter and assignment, a backing field and a property to match.
		''' </summary>
		Public Overridable Property UnutilizedInterestRate As System.Decimal?
			Get
				Return _UnutilizedInterestRate
			End Get
			Set(ByVal value As System.Decimal?)
				_UnutilizedInterestRate = value
			End Set
		End Property
	End Class
End Namespace
