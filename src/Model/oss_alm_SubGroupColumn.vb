' Holds one sub-group column record as a plain data object. It has twelve private backing fields,
' two constructors that either leave them all empty or fill them by position, and one overridable
' property per field that reads or writes its field directly. No member computes, validates or
' cross-checks anything, so the object carries whatever values callers put in. Every field except
' the name is a nullable value type, so a missing number or date is held as Nothing rather than
' zero or a minimum date.
Namespace Model

#Region " oss_alm_SubGroupColumn "
    ''' <summary>
    ''' Business entity for an ALM sub-group column
    ''' </summary>
    Public Class oss_alm_SubGroupColumn

#Region " Variables Declaration"

        ''' <summary>
        ''' Each numeric or date field here is Nullable, so a new instance from the parameterless
        ''' constructor reports HasValue False. Code reading these values must check HasValue or use
        ''' GetValueOrDefault before treating them as plain numbers.
        ''' </summary>
        Private _SubGroupColumnId As System.Nullable(Of Integer)
        Private _SubGroupId As System.Nullable(Of Integer)
        Private _SubGroupColumnName As String
        Private _SequenceNo As System.Nullable(Of Integer)
        ''' <summary>
        ''' The From and To period and unit values are stored independently. Nothing here requires
        ''' From to come before To, or both halves of a pair to be set together, so any range check
        ''' must happen where these values are filled or used.
        ''' </summary>
        Private _FromPeriod As System.Nullable(Of Integer)
        Private _FromUnit As System.Nullable(Of Integer)
        Private _ToPeriod As System.Nullable(Of Integer)
        Private _ToUnit As System.Nullable(Of Integer)
        ''' <summary>
        ''' The four audit fields are never filled automatically. Constructing or changing the
        ''' object leaves them as passed, so whoever persists it must set the creator, modifier and
        ''' timestamps itself.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region " Constructor "
        ''' <summary>
        ''' Constructor
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns arguments strictly by position, in the same order as the fields are declared.
        ''' Many neighbouring parameters share the type Nullable(Of Integer), so swapping two of
        ''' them, such as fromunit and toperiod, compiles without error and stores the wrong values.
        ''' Pass Nothing for any value not known.
        ''' </summary>
        Public Sub New(ByVal subgroupcolumnid As System.Nullable(Of Integer), ByVal subgroupid As System.Nullable(Of Integer), ByVal subgroupcolumnname As String, ByVal sequenceno As System.Nullable(Of Integer), ByVal fromperiod As System.Nullable(Of Integer), ByVal fromunit As System.Nullable(Of Integer), ByVal toperiod As System.Nullable(Of Integer), ByVal tounit As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' The constructor writes the backing fields rather than the properties, so a derived
            ' class that overrides a setter does not see these initial values go through its
            ' override.
            _SubGroupColumnId = subgroupcolumnid
            _SubGroupId = subgroupid
            _SubGroupColumnName = subgroupcolumnname
            _SequenceNo = sequenceno
            _FromPeriod = fromperiod
            _FromUnit = fromunit
            _ToPeriod = toperiod
            _ToUnit = tounit
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub
#End Region

#Region " Public Properties"

        ''' <summary>
        ''' Public accessors for SubGroupColumnId
        ''' </summary>
        Public Overridable Property SubGroupColumnId() As System.Nullable(Of Integer)

            Get
                Return _SubGroupColumnId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Value and value name the same parameter because Visual Basic identifiers are
                ' case-insensitive. The setter stores it unchanged, including Nothing.
                _SubGroupColumnId = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for SubGroupId
        ''' </summary>
        Public Overridable Property SubGroupId() As System.Nullable(Of Integer)

            Get
                Return _SubGroupId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _SubGroupId = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for SubGroupColumnName
        ''' </summary>
        Public Overridable Property SubGroupColumnName() As String

            Get
                Return _SubGroupColumnName
            End Get
            Set(ByVal Value As String)
                ' A Nothing or empty name is accepted and kept as given, with no trimming or
                ' length check.
                _SubGroupColumnName = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for SequenceNo
        ''' </summary>
        Public Overridable Property SequenceNo() As System.Nullable(Of Integer)

            Get
                Return _SequenceNo
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Any integer is accepted, so nothing here keeps sequence numbers unique or
                ' contiguous among columns.
                _SequenceNo = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for FromPeriod
        ''' </summary>
        Public Overridable Property FromPeriod() As System.Nullable(Of Integer)

            Get
                Return _FromPeriod
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Setting FromPeriod alone does not touch FromUnit or the To pair, so a range can
                ' be left half updated between calls.
                _FromPeriod = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for FromUnit
        ''' </summary>
        Public Overridable Property FromUnit() As System.Nullable(Of Integer)

            Get
                Return _FromUnit
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _FromUnit = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for ToPeriod
        ''' </summary>
        Public Overridable Property ToPeriod() As System.Nullable(Of Integer)

            Get
                Return _ToPeriod
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ToPeriod = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for ToUnit
        ''' </summary>
        Public Overridable Property ToUnit() As System.Nullable(Of Integer)

            Get
                Return _ToUnit
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ToUnit = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for CreatedBy
        ''' </summary>
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)

            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for CreatedOn
        ''' </summary>
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)

            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' The DateTime is kept exactly as given, with no time zone or Kind conversion
                ' applied.
                _CreatedOn = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for LastModifiedBy
        ''' </summary>
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)

            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property
        ''' <summary>
        ''' Public accessor for LastModifiedOn
        ''' </summary>
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)

            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Like CreatedOn, this is stored as passed and is not refreshed when other
                ' properties change.
                _LastModifiedOn = value
            End Set
        End Property
#End Region

    End Class
#End Region

End Namespace
