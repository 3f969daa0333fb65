' Holds one designation-wise slab record as fourteen properties, each backed by a private field
' that its getter returns and its setter overwrites with no checks. An instance is filled either
' field by field after the empty constructor or all at once through the fourteen-argument
' constructor. Nothing links one property to another, so any mix of set and unset values is
' accepted. Every property is Overridable, so a derived class may replace any getter or setter.
Namespace Model

    Public Class s_DesignationWiseSlab

        ''' <summary>
        ''' Leaves every field at its default: each Nullable value has HasValue False and both
        ''' strings are Nothing, so callers must set what they need before reading .Value.
        ''' </summary>
        Public Sub New()
            ' Constructor
        End Sub

        ''' <summary>
        ''' Copies each argument into its field by position. The first four parameters are all
        ''' Integer?, so a swapped argument still compiles: New(1, 5, 2, ...) gives
        ''' DesignationWiseSlabId 1, DesignationID 5 and StepId 2, while New(1, 2, 5, ...) silently
        ''' swaps designation and step.
        ''' </summary>
        Public Sub New(ByVal designationwiseslabid As System.Nullable(Of Integer), ByVal designationid As System.Nullable(Of Integer), ByVal stepid As System.Nullable(Of Integer), ByVal allowancedeductionid As System.Nullable(Of Integer), ByVal amount As System.Nullable(Of Decimal), ByVal witheffectfrom As System.Nullable(Of Date), ByVal govtg_l As String, ByVal scale As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal entrydate As System.Nullable(Of Date), ByVal orgelementid As System.Nullable(Of Integer))
            Me._DesignationWiseSlabId = designationwiseslabid
            Me._DesignationID = designationid
            Me._StepId = stepid
            Me._AllowanceDeductionID = allowancedeductionid
            Me._Amount = amount
            Me._WithEffectFrom = witheffectfrom
            Me._GovtG_L = govtg_l
            Me._Scale = scale
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
            Me._entrydate = entrydate
            Me._OrgElementId = orgelementid
        End Sub

        ''' <summary>
        ''' Kept exactly as assigned; the class never generates or checks it, so a new instance
        ''' holds Nothing here until something sets it.
        ''' </summary>
        Private _DesignationWiseSlabId As System.Nullable(Of Integer)
        Public Overridable Property DesignationWiseSlabId() As System.Nullable(Of Integer)
            Get
                Return Me._DesignationWiseSlabId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._DesignationWiseSlabId = value
            End Set
        End Property

        Private _DesignationID As System.Nullable(Of Integer)
        Public Overridable Property DesignationID() As System.Nullable(Of Integer)
            Get
                Return Me._DesignationID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._DesignationID = value
            End Set
        End Property

        Private _StepId As System.Nullable(Of Integer)
        Public Overridable Property StepId() As System.Nullable(Of Integer)
            Get
                Return Me._StepId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._StepId = value
            End Set
        End Property

        Private _AllowanceDeductionID As System.Nullable(Of Integer)
        Public Overridable Property AllowanceDeductionID() As System.Nullable(Of Integer)
            Get
                Return Me._AllowanceDeductionID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._AllowanceDeductionID = value
            End Set
        End Property

        ''' <summary>
        ''' Any Decimal is stored, including zero or negative values; Nothing means no amount, and
        ''' reading Amount.Value then throws InvalidOperationException.
        ''' </summary>
        Private _Amount As System.Nullable(Of Decimal)
        Public Overridable Property Amount() As System.Nullable(Of Decimal)
            Get
                Return Me._Amount
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._Amount = value
            End Set
        End Property

        ''' <summary>
        ''' Comparing an unset date with another date in VB yields Nothing rather than False, so
        ''' callers should check HasValue before comparing or reading .Value.
        ''' </summary>
        Private _WithEffectFrom As System.Nullable(Of Date)
        Public Overridable Property WithEffectFrom() As System.Nullable(Of Date)
            Get
                Return Me._WithEffectFrom
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._WithEffectFrom = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing and an empty string are kept as distinct values here and in Scale; no trimming
        ''' or format check is applied.
        ''' </summary>
        Private _GovtG_L As String
        Public Overridable Property GovtG_L() As String
            Get
                Return Me._GovtG_L
            End Get
            Set(ByVal value As String)
                Me._GovtG_L = value
            End Set
        End Property

        Private _Scale As String
        Public Overridable Property Scale() As String
            Get
                Return Me._Scale
            End Get
            Set(ByVal value As String)
                Me._Scale = value
            End Set
        End Property
        ''' <summary>
        ''' This and the three audit fields after it are plain storage; changing another property
        ''' does not update them, so whoever edits the object must set them.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As System.Nullable(Of Date)
        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        Private _LastModifyBy As System.Nullable(Of Integer)
        Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifyBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifyBy = value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of Date)
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' The lower-case name must be matched exactly by anything that binds to properties by name
        ''' with a case-sensitive comparison.
        ''' </summary>
        Private _entrydate As System.Nullable(Of Date)
        Public Overridable Property entrydate() As System.Nullable(Of Date)
            Get
                Return Me._entrydate
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._entrydate = value
            End Set
        End Property

        Private _OrgElementId As System.Nullable(Of Integer)
        ''' <summary>
        ''' This is also the last constructor argument, so adding a field means extending both the
        ''' parameter list and the assignments.
        ''' </summary>
        Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
            Get
                Return Me._OrgElementId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._OrgElementId = value
            End Set
        End Property

    End Class

End Namespace
