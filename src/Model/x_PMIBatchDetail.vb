' Holds one detail record of a batch as a plain in-memory entity: identifiers linking it to its
' batch and client, applicant and loan figures, property data and audit stamps. Values enter field
' by field through the parameterless constructor and the setters, or all at once through the full
' constructor, and leave through the getters. Nothing in the class computes, validates or persists
' them. Every numeric and date member is nullable, so a value that was never supplied stays
' distinct from zero or the default date. Every property is Overridable, so a derived type can
' intercept reads and writes.
Imports AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Each instance keeps its own fields and the class has no shared or static members, so changes
    ''' to one instance never show up in another.
    ''' </summary>
    Public Class x_PMIBatchDetail
        Inherits AdEntity

#Region " Constructors "
        ''' <summary>
        ''' Leaves every field at Nothing: HasValue is False for each nullable member and both
        ''' strings are Nothing until the setters fill them.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies the eighteen arguments straight into the backing fields in declaration order,
        ''' with no checks. A caller that swaps two arguments of the same type, such as loanamount
        ''' and purchaseprice, which are both Decimal?, gets no error. Because the fields are
        ''' written directly, any override of a property setter is not run during construction.
        ''' </summary>
        Public Sub New(ByVal pmibatchdetailid As System.Nullable(Of Integer), ByVal pmibatchid As System.Nullable(Of Integer), ByVal clientid As System.Nullable(Of Integer), ByVal applicationdate As System.Nullable(Of Date), ByVal age As System.Nullable(Of Integer), ByVal monthlyincome As System.Nullable(Of Decimal), ByVal loanamount As System.Nullable(Of Decimal), ByVal tenor As System.Nullable(Of Integer), ByVal tenorunit As System.Nullable(Of Integer), ByVal purchaseprice As System.Nullable(Of Decimal), ByVal costofconstruction As System.Nullable(Of Decimal), ByVal purchaseprice90per As System.Nullable(Of Decimal), ByVal propertytype As String, ByVal location As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            _PMIBatchDetailId = pmibatchdetailid
            _PMIBatchId = pmibatchid
            _ClientId = clientid
            _ApplicationDate = applicationdate
            _Age = age
            _MonthlyIncome = monthlyincome
            _LoanAmount = loanamount
            _Tenor = tenor
            _TenorUnit = tenorunit
            _PurchasePrice = purchaseprice
            _CostOfConstruction = costofconstruction
            _PurchasePrice90Per = purchaseprice90per
            _PropertyType = propertytype
            _Location = location
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Variables Declaration"

        ''' <summary>
        ''' Only the constructor and the matching properties read or write these backing fields.
        ''' Nothing here means the value was never supplied, and reading .Value on such a property
        ''' result throws InvalidOperationException, so callers should test HasValue or use
        ''' GetValueOrDefault first.
        ''' </summary>
        Private _PMIBatchDetailId As System.Nullable(Of Integer)
        Private _PMIBatchId As System.Nullable(Of Integer)
        Private _ClientId As System.Nullable(Of Integer)
        Private _ApplicationDate As System.Nullable(Of Date)
        ''' <summary>
        ''' Age is stored as given and is not derived from ApplicationDate, so the two can disagree
        ''' if only one is updated.
        ''' </summary>
        Private _Age As System.Nullable(Of Integer)
        Private _MonthlyIncome As System.Nullable(Of Decimal)
        Private _LoanAmount As System.Nullable(Of Decimal)
        ''' <summary>
        ''' Tenor is a bare count whose meaning depends on the integer code in TenorUnit. The class
        ''' keeps the pair but never converts between units, so a tenor of 12 stands for different
        ''' durations under different TenorUnit codes.
        ''' </summary>
        Private _Tenor As System.Nullable(Of Integer)
        Private _TenorUnit As System.Nullable(Of Integer)
        Private _PurchasePrice As System.Nullable(Of Decimal)
        Private _CostOfConstruction As System.Nullable(Of Decimal)
        ''' <summary>
        ''' Stored independently of _PurchasePrice: setting PurchasePrice leaves this value
        ''' untouched, and nothing in the class keeps the two in step.
        ''' </summary>
        Private _PurchasePrice90Per As System.Nullable(Of Decimal)
        Private _PropertyType As String
        Private _Location As String
        ''' <summary>
        ''' The audit fields are not stamped automatically; CreatedBy, CreatedOn and the
        ''' last-modified pair keep whatever the caller sets, including Nothing.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of Date)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)

#End Region

#Region " Properties "

        ''' <summary>
        ''' The getter and setter pass the value through unchanged with no range check, so zero or
        ''' negative identifiers are accepted as readily as real ones.
        ''' </summary>
        Public Overridable Property PMIBatchDetailId() As System.Nullable(Of Integer)
            Get
                Return _PMIBatchDetailId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _PMIBatchDetailId = value
            End Set
        End Property

        Public Overridable Property PMIBatchId() As System.Nullable(Of Integer)
            Get
                Return _PMIBatchId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _PMIBatchId = value
            End Set
        End Property

        Public Overridable Property ClientId() As System.Nullable(Of Integer)
            Get
                Return _ClientId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _ClientId = value
            End Set
        End Property

        Public Overridable Property ApplicationDate() As System.Nullable(Of Date)
            Get
                Return _ApplicationDate
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                _ApplicationDate = value
            End Set
        End Property

        Public Overridable Property Age() As System.Nullable(Of Integer)
            Get
                Return _Age
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _Age = value
            End Set
        End Property

        ''' <summary>
        ''' Neither this setter nor the other decimal setters reject negative amounts or Nothing, so
        ''' any sanity checks on income, loan and price figures must happen in the calling code.
        ''' </summary>
        Public Overridable Property MonthlyIncome() As System.Nullable(Of Decimal)
            Get
                Return _MonthlyIncome
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _MonthlyIncome = value
            End Set
        End Property

        Public Overridable Property LoanAmount() As System.Nullable(Of Decimal)
            Get
                Return _LoanAmount
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _LoanAmount = value
            End Set
        End Property

        Public Overridable Property Tenor() As System.Nullable(Of Integer)
            Get
                Return _Tenor
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _Tenor = value
            End Set
        End Property

        Public Overridable Property TenorUnit() As System.Nullable(Of Integer)
            Get
                Return _TenorUnit
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _TenorUnit = value
            End Set
        End Property

        Public Overridable Property PurchasePrice() As System.Nullable(Of Decimal)
            Get
                Return _PurchasePrice
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _PurchasePrice = value
            End Set
        End Property

        Public Overridable Property CostOfConstruction() As System.Nullable(Of Decimal)
            Get
                Return _CostOfConstruction
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _CostOfConstruction = value
            End Set
        End Property

        Public Overridable Property PurchasePrice90Per() As System.Nullable(Of Decimal)
            Get
                Return _PurchasePrice90Per
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _PurchasePrice90Per = value
            End Set
        End Property

        ''' <summary>
        ''' The string properties treat Nothing and an empty string as separate states, and callers
        ''' must handle both.
        ''' </summary>
        Public Overridable Property PropertyType() As String
            Get
                Return _PropertyType
            End Get
            Set(ByVal value As String)
                _PropertyType = value
            End Set
        End Property

        Public Overridable Property Location() As String
            Get
                Return _Location
            End Get
            Set(ByVal value As String)
                _Location = value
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

        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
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
        ''' Setting this does not touch LastModifiedBy, so an update that records only one of the
        ''' pair leaves the other stale.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class
End Namespace
