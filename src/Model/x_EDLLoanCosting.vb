' Holds one costing line as nine nullable fields, each behind an Overridable property that simply
' reads or writes its backing field. Its EDLLoanId has the same Nullable(Of Int32) type as the key
' on x_EDLLoan, while CostingType and EDLLoanCostParameterId are further integer codes stored
' without interpretation. Instances are created empty and filled property by property, or filled
' all at once through the nine-argument constructor.
Namespace Model

''' <summary>
''' Represents a x_EDLLoanCosting object.
''' </summary>
Public Class x_EDLLoanCosting
  Inherits AdEntity

#Region " Factory Constructors "

  ''' <summary>
  ''' Factory constructor that initializes a new instance of x_EDLLoanCosting class.
  ''' </summary>
  Public Sub New()

  End Sub

#End Region

#Region " Factory Constructor "

  ''' <summary>
  ''' Factory constructor that initializes a new instance of x_EDLLoanCosting class.
  ''' </summary>
  Public Sub New(ByVal edlloancostingid As System.Nullable(Of Int32), ByVal edlloanid As System.Nullable(Of Int32), ByVal costingtype As System.Nullable(Of Int32), ByVal edlloancostparameterid As System.Nullable(Of Int32), ByVal costingvalue As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

    ' Writes the fields directly, bypassing any overridden setters. The first four arguments are
    ' all Nullable(Of Int32), so a positional call that swaps costingtype and
    ' edlloancostparameterid still compiles and stores the wrong values.
    _EDLLoanCostingId = edlloancostingid
    _EDLLoanId = edlloanid
    _CostingType = costingtype
    _EDLLoanCostParameterId = edlloancostparameterid
    _CostingValue = costingvalue
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon

  End Sub

#End Region

#Region " Public Properties "

  Private _EDLLoanCostingId As System.Nullable(Of Int32)

  Public Overridable Property EDLLoanCostingId() As System.Nullable(Of Int32)
    Get
      Return _EDLLoanCostingId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _EDLLoanCostingId = value
    End Set
  End Property

  ''' <summary>
  ''' Not checked against any loan; it may be Nothing or hold a number that matches no x_EDLLoan,
  ''' and nothing here keeps it in step with x_EDLLoan.EDLLoanId.
  ''' </summary>
  Private _EDLLoanId As System.Nullable(Of Int32)

  Public Overridable Property EDLLoanId() As System.Nullable(Of Int32)
    Get
      Return _EDLLoanId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _EDLLoanId = value
    End Set
  End Property

  ''' <summary>
  ''' Held as a plain integer with no check that it falls within any set of known codes.
  ''' </summary>
  Private _CostingType As System.Nullable(Of Int32)

  Public Overridable Property CostingType() As System.Nullable(Of Int32)
    Get
      Return _CostingType
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _CostingType = value
    End Set
  End Property

  Private _EDLLoanCostParameterId As System.Nullable(Of Int32)

  Public Overridable Property EDLLoanCostParameterId() As System.Nullable(Of Int32)
    Get
      Return _EDLLoanCostParameterId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _EDLLoanCostParameterId = value
    End Set
  End Property

  ''' <summary>
  ''' Nothing means no value was supplied, which is different from a cost of zero; code that totals
  ''' costings has to decide how to treat it.
  ''' </summary>
  Private _CostingValue As System.Nullable(Of Decimal)

  Public Overridable Property CostingValue() As System.Nullable(Of Decimal)
    Get
      Return _CostingValue
    End Get
    Set(ByVal value As System.Nullable(Of Decimal))
      _CostingValue = value
    End Set
  End Property

  ''' <summary>
  ''' The audit fields work as on x_EDLLoan: they are stored as given and never filled in by this
  ''' class.
  ''' </summary>
  Private _CreatedBy As System.Nullable(Of Int32)

  Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
    Get
      Return _CreatedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _CreatedBy = value
    End Set
  End Property

  Private _CreatedOn As System.Nullable(Of DateTime)

  Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
    Get
      Return _CreatedOn
    End Get
    Set(ByVal value As System.Nullable(Of DateTime))
      _CreatedOn = value
    End Set
  End Property

  Private _LastModifiedBy As System.Nullable(Of Int32)

  Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
    Get
      Return _LastModifiedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _LastModifiedBy = value
    End Set
  End Property

  Private _LastModifiedOn As System.Nullable(Of DateTime)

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
