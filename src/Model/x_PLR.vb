' Holds one record as a plain data object: an id, an org element id, a date range with a decimal
' percentage, remarks, an active flag and created/modified audit fields. Each value sits in a
' private field behind an overridable property that reads and writes it unchanged, with no
' validation or derived state. Instances can be built empty and filled through the properties, or
' filled in one call through the full constructor.
Namespace Model

    Public Class x_PLR

#Region "Member Variables..."

        ''' <summary>
        ''' Every value-typed field is Nullable, so "not set" (HasValue False) stays distinct from
        ''' 0, False or DateTime.MinValue.
        ''' </summary>
        Private _PLRId As System.Nullable(Of Integer)
        Private _OrgElementId As System.Nullable(Of Integer)
        ''' <summary>
        ''' No order between FromDate and ToDate is enforced here; callers needing FromDate on or
        ''' before ToDate must check it themselves.
        ''' </summary>
        Private _FromDate As System.Nullable(Of DateTime)
        Private _ToDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Stored exactly as given with no scaling or range check, so 12.5 stays 12.5.
        ''' </summary>
        Private _PLRPercentage As System.Nullable(Of Decimal)
        ''' <summary>
        ''' The only reference-typed field; an unset value is Nothing rather than an empty string.
        ''' </summary>
        Private _Remarks As String
        Private _IsActive As System.Nullable(Of Boolean)
        ''' <summary>
        ''' CreatedBy and LastModifiedBy, like CreatedOn and LastModifiedOn, are only stored;
        ''' nothing here fills or updates them when other fields change.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "C'tors..."

        ''' <summary>
        ''' Leaves every field unset: the Nullable ones have HasValue False and Remarks is Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are positional, and several neighbours share a type (plrid/orgelementid,
        ''' fromdate/todate, createdby/lastmodifiedby), so swapping them still compiles but stores
        ''' values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal plrid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal fromdate As System.Nullable(Of DateTime), ByVal todate As System.Nullable(Of DateTime), ByVal plrpercentage As System.Nullable(Of Decimal), ByVal remarks As String, ByVal isactive As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            _PLRId = plrid
            _OrgElementId = orgelementid
            _FromDate = fromdate
            _ToDate = todate
            _PLRPercentage = plrpercentage
            _Remarks = remarks
            _IsActive = isactive
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Properties..."

        ''' <summary>
        ''' Each property is Overridable, so a derived class can replace the getter or setter; the
        ''' base versions pass the field through untouched.
        ''' </summary>
        Public Overridable Property PLRId() As System.Nullable(Of Integer)
            Get
                Return _PLRId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _PLRId = value
            End Set
        End Property

        Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _OrgElementId = value
            End Set
        End Property

        Public Overridable Property FromDate() As System.Nullable(Of DateTime)
            Get
                Return _FromDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _FromDate = value
            End Set
        End Property

        Public Overridable Property ToDate() As System.Nullable(Of DateTime)
            Get
                Return _ToDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _ToDate = value
            End Set
        End Property

        Public Overridable Property PLRPercentage() As System.Nullable(Of Decimal)
            Get
                Return _PLRPercentage
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _PLRPercentage = value
            End Set
        End Property

        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' Three states are possible: True, False, or Nothing when the flag was never set.
        ''' </summary>
        Public Overridable Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return _IsActive
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                _IsActive = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Setting other properties does not touch this value; it changes only when assigned
        ''' directly or through the constructor.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
