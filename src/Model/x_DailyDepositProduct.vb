' Holds one daily deposit product record as nullable fields with matching read/write properties:
' ids, amounts, a rate, posting flags, a date range, remarks and audit stamps. An instance is
' either built empty by the parameterless constructor and filled property by property, or filled
' all at once by the positional constructor. No member computes, checks or links one value to
' another. Any rule between values, such as the order of the date range or how InterestAmount
' relates to InterestRate and ProductAmount, is left to the code that fills and reads the object.
Namespace Model
Public Class x_DailyDepositProduct
        ''' <summary>
        ''' Each value field is Nullable, so "not set" stays distinct from zero or False. A field
        ''' never assigned reports HasValue = False rather than a default such as 0.
        ''' </summary>
        private _DailyDepositProductId as System.Nullable(Of Integer)
        private _AgentId as System.Nullable(Of Integer)
        private _AgentClientId as System.Nullable(Of Integer)
        ''' <summary>
        ''' InterestRate, ProductAmount, InterestAmount and MinimumInterestAmount are stored
        ''' independently. None is derived from the others here, so changing one never updates the
        ''' rest.
        ''' </summary>
        private _InterestRate as System.Nullable(Of Decimal)
        private _ProductAmount as System.Nullable(Of Decimal)
        private _InterestAmount as System.Nullable(Of Decimal)
        ''' <summary>
        ''' doPost and isPosted are separate flags that nothing here keeps consistent. Either may
        ''' also be Nothing, which differs from False.
        ''' </summary>
        private _doPost as System.Nullable(Of Boolean)
        private _isPosted as System.Nullable(Of Boolean)
        private _MinimumInterestAmount as System.Nullable(Of Decimal)
        ''' <summary>
        ''' FromDate and ToDate are kept exactly as given, with no check that FromDate is not after
        ''' ToDate.
        ''' </summary>
        private _FromDate as System.Nullable(Of DateTime)
        private _ToDate as System.Nullable(Of DateTime)
        private _EnteredBy as System.Nullable(Of Integer)
        ''' <summary>
        ''' Remarks is the only reference-typed field, and it starts as Nothing rather than an empty
        ''' string.
        ''' </summary>
        private _Remarks as String
        private _OrgElementId as System.Nullable(Of Integer)
        ''' <summary>
        ''' The audit fields from here down are plain stored values and are not stamped
        ''' automatically when the object is created or changed.
        ''' </summary>
        private _CreatedBy as System.Nullable(Of Integer)
        private _CreatedOn as System.Nullable(Of DateTime)
        private _LastModifiedBy as System.Nullable(Of Integer)
        private _LastModifiedOn as System.Nullable(Of DateTime)
''' <summary>
''' Arguments map one to one, by position, onto the fields in declaration order. Many neighbouring
''' parameters share a type, so passing agentclientid where agentid belongs still compiles. Fields
''' are written directly, so an overridden setter in a derived class does not run during
''' construction.
''' </summary>
public Sub New(dailydepositproductid as System.Nullable(Of Integer), agentid as System.Nullable(Of Integer), agentclientid as System.Nullable(Of Integer), interestrate as System.Nullable(Of Decimal), productamount as System.Nullable(Of Decimal), interestamount as System.Nullable(Of Decimal), dopost as System.Nullable(Of Boolean), isposted as System.Nullable(Of Boolean), minimuminterestamount as System.Nullable(Of Decimal), fromdate as System.Nullable(Of DateTime), todate as System.Nullable(Of DateTime), enteredby as System.Nullable(Of Integer), remarks as String, orgelementid as System.Nullable(Of Integer), createdby as System.Nullable(Of Integer), createdon as System.Nullable(Of DateTime), lastmodifiedby as System.Nullable(Of Integer), lastmodifiedon as System.Nullable(Of DateTime))
            _DailyDepositProductId = dailydepositproductid
            _AgentId = agentid
            _AgentClientId = agentclientid
            _InterestRate = interestrate
            _ProductAmount = productamount
            _InterestAmount = interestamount
            _doPost = dopost
            _isPosted = isposted
            _MinimumInterestAmount = minimuminterestamount
            _FromDate = fromdate
            _ToDate = todate
            _EnteredBy = enteredby
            _Remarks = remarks
            _OrgElementId = orgelementid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
End Sub
''' <summary>
''' Leaves every field unset until a setter assigns it. For example, New().AgentId.HasValue is False
''' and New().Remarks is Nothing.
''' </summary>
Public Sub New()
End Sub
        ''' <summary>
        ''' Every property is Overridable and reads or writes its backing field directly, with no
        ''' validation. Assigning Nothing clears the value, and a derived class can replace the get
        ''' or set behaviour.
        ''' </summary>
        Public Overridable Property DailyDepositProductId() as System.Nullable(Of Integer)
            Get
                Return _DailyDepositProductId
            End Get
            Set(value as System.Nullable(Of Integer))
                _DailyDepositProductId = Value
            End Set
        End Property
        Public Overridable Property AgentId() as System.Nullable(Of Integer)
            Get
                Return _AgentId
            End Get
            Set(value as System.Nullable(Of Integer))
                _AgentId = Value
            End Set
        End Property
        Public Overridable Property AgentClientId() as System.Nullable(Of Integer)
            Get
                Return _AgentClientId
            End Get
            Set(value as System.Nullable(Of Integer))
                _AgentClientId = Value
            End Set
        End Property
        Public Overridable Property InterestRate() as System.Nullable(Of Decimal)
            Get
                Return _InterestRate
            End Get
            Set(value as System.Nullable(Of Decimal))
                _InterestRate = Value
            End Set
        End Property
        Public Overridable Property ProductAmount() as System.Nullable(Of Decimal)
            Get
                Return _ProductAmount
            End Get
            Set(value as System.Nullable(Of Decimal))
                _ProductAmount = Value
            End Set
        End Property
        Public Overridable Property InterestAmount() as System.Nullable(Of Decimal)
            Get
                Return _InterestAmount
            End Get
            Set(value as System.Nullable(Of Decimal))
                _InterestAmount = Value
            End Set
        End Property
        ''' <summary>
        ''' The property names keep the lower-case casing of their fields, so any code that matches
        ''' properties by name must use doPost and isPosted exactly.
        ''' </summary>
        Public Overridable Property doPost() as System.Nullable(Of Boolean)
            Get
                Return _doPost
            End Get
            Set(value as System.Nullable(Of Boolean))
                _doPost = Value
            End Set
        End Property
        Public Overridable Property isPosted() as System.Nullable(Of Boolean)
            Get
                Return _isPosted
            End Get
            Set(value as System.Nullable(Of Boolean))
                _isPosted = Value
            End Set
        End Property
        Public Overridable Property MinimumInterestAmount() as System.Nullable(Of Decimal)
            Get
                Return _MinimumInterestAmount
            End Get
            Set(value as System.Nullable(Of Decimal))
                _MinimumInterestAmount = Value
            End Set
        End Property
        ''' <summary>
        ''' Setting FromDate does not adjust or compare ToDate, so a caller changing the range must
        ''' set both ends.
        ''' </summary>
        Public Overridable Property FromDate() as System.Nullable(Of DateTime)
            Get
                Return _FromDate
            End Get
            Set(value as System.Nullable(Of DateTime))
                _FromDate = Value
            End Set
        End Property
        Public Overridable Property ToDate() as System.Nullable(Of DateTime)
            Get
                Return _ToDate
            End Get
            Set(value as System.Nullable(Of DateTime))
                _ToDate = Value
            End Set
        End Property
        Public Overridable Property EnteredBy() as System.Nullable(Of Integer)
            Get
                Return _EnteredBy
            End Get
            Set(value as System.Nullable(Of Integer))
                _EnteredBy = Value
            End Set
        End Property
        ''' <summary>
        ''' Accepts any string, including Nothing or an empty string, with no length limit applied
        ''' here.
        ''' </summary>
        Public Overridable Property Remarks() as String
            Get
                Return _Remarks
            End Get
            Set(value as String)
                _Remarks = Value
            End Set
        End Property
        Public Overridable Property OrgElementId() as System.Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(value as System.Nullable(Of Integer))
                _OrgElementId = Value
            End Set
        End Property
        Public Overridable Property CreatedBy() as System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(value as System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' CreatedOn keeps whatever DateTime is assigned, including its Kind, with no conversion to
        ''' local or universal time.
        ''' </summary>
        Public Overridable Property CreatedOn() as System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(value as System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property
        Public Overridable Property LastModifiedBy() as System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(value as System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' Setting any other property leaves LastModifiedBy and LastModifiedOn unchanged, so code
        ''' that edits a record must update both stamps itself.
        ''' </summary>
        Public Overridable Property LastModifiedOn() as System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(value as System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property
End Class
End Namespace
