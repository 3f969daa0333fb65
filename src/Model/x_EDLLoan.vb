' Holds one loan record as sixteen nullable fields, each behind an Overridable property that reads
' or writes its private backing field with no checks or side effects. Callers either create an
' empty instance and set properties one at a time, or pass every value at once to the
' sixteen-argument constructor. No member reads another member, so properties can be set in any
' order, and the class adds nothing to AdEntity beyond this storage.
Namespace Model

''' <summary>
''' Represents a x_EDLLoan object.
''' </summary>
Public Class x_EDLLoan
  Inherits AdEntity

#Region " Factory Constructors "

  ''' <summary>
  ''' Factory constructor that initializes a new instance of x_EDLLoan class.
  ''' </summary>
  Public Sub New()

  End Sub

#End Region

#Region " Factory Constructor "

  ''' <summary>
  ''' Factory constructor that initializes a new instance of x_EDLLoan class.
  ''' </summary>
  Public Sub New(ByVal edlloanid As System.Nullable(Of Int32), ByVal edlid As System.Nullable(Of Int32), ByVal pmiid As System.Nullable(Of Int32), ByVal applicationdate As System.Nullable(Of DateTime), ByVal location As String, ByVal housingestate As String, ByVal tenor As System.Nullable(Of Int32), ByVal tenorunit As System.Nullable(Of Int32), ByVal remarks As String, ByVal reviewedby As System.Nullable(Of Int32), ByVal islocked As System.Nullable(Of Boolean), ByVal recommended As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

    ' Assigns the backing fields directly rather than through the properties, so a derived class
    ' that overrides a setter does not see these values go through its override during
    ' construction. Arguments are positional and many share the type Nullable(Of Int32), so
    ' swapping, for example, edlid and pmiid still compiles and silently stores each value in the
    ' other field.
    _EDLLoanId = edlloanid
    _EDLId = edlid
    _PMIId = pmiid
    _ApplicationDate = applicationdate
    _Location = location
    _HousingEstate = housingestate
    _Tenor = tenor
    _TenorUnit = tenorunit
    _Remarks = remarks
    _ReviewedBy = reviewedby
    _IsLocked = islocked
    _Recommended = recommended
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon

  End Sub

#End Region

#Region " Public Properties "

  ''' <summary>
  ''' Nothing when the instance came from the parameterless constructor, as with every field here;
  ''' HasValue tells an unset key apart from a real one, including zero.
  ''' </summary>
  Private _EDLLoanId As System.Nullable(Of Int32)

  Public Overridable Property EDLLoanId() As System.Nullable(Of Int32)
    Get
      Return _EDLLoanId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      ' Stores the value exactly as given; there is no range check, so zero or negative keys are
      ' accepted.
      _EDLLoanId = value
    End Set
  End Property

  Private _EDLId As System.Nullable(Of Int32)

  Public Overridable Property EDLId() As System.Nullable(Of Int32)
    Get
      Return _EDLId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _EDLId = value
    End Set
  End Property

  Private _PMIId As System.Nullable(Of Int32)

  Public Overridable Property PMIId() As System.Nullable(Of Int32)
    Get
      Return _PMIId
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _PMIId = value
    End Set
  End Property

  Private _ApplicationDate As System.Nullable(Of DateTime)

  Public Overridable Property ApplicationDate() As System.Nullable(Of DateTime)
    Get
      Return _ApplicationDate
    End Get
    Set(ByVal value As System.Nullable(Of DateTime))
      _ApplicationDate = value
    End Set
  End Property

  ''' <summary>
  ''' String fields default to Nothing when not supplied, so readers of Location and HousingEstate
  ''' must handle Nothing as well as empty text.
  ''' </summary>
  Private _Location As String

  Public Overridable Property Location() As String
    Get
      Return _Location
    End Get
    Set(ByVal value As String)
      _Location = value
    End Set
  End Property

  Private _HousingEstate As String

  Public Overridable Property HousingEstate() As String
    Get
      Return _HousingEstate
    End Get
    Set(ByVal value As String)
      _HousingEstate = value
    End Set
  End Property

  ''' <summary>
  ''' Tenor and TenorUnit are two independent numbers; no code here combines or converts them, so
  ''' anyone interpreting Tenor must read TenorUnit alongside it, and either may be set without the
  ''' other.
  ''' </summary>
  Private _Tenor As System.Nullable(Of Int32)

  Public Overridable Property Tenor() As System.Nullable(Of Int32)
    Get
      Return _Tenor
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _Tenor = value
    End Set
  End Property

  Private _TenorUnit As System.Nullable(Of Int32)

  Public Overridable Property TenorUnit() As System.Nullable(Of Int32)
    Get
      Return _TenorUnit
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _TenorUnit = value
    End Set
  End Property

  Private _Remarks As String

  Public Overridable Property Remarks() As String
    Get
      Return _Remarks
    End Get
    Set(ByVal value As String)
      _Remarks = value
    End Set
  End Property

  Private _ReviewedBy As System.Nullable(Of Int32)

  Public Overridable Property ReviewedBy() As System.Nullable(Of Int32)
    Get
      Return _ReviewedBy
    End Get
    Set(ByVal value As System.Nullable(Of Int32))
      _ReviewedBy = value
    End Set
  End Property

  ''' <summary>
  ''' Three-state flag that can be True, False, or Nothing when never set. No setter in this class
  ''' consults it, so an instance marked locked can still be changed through any property.
  ''' </summary>
  Private _IsLocked As System.Nullable(Of Boolean)

  Public Overridable Property IsLocked() As System.Nullable(Of Boolean)
    Get
      Return _IsLocked
    End Get
    Set(ByVal value As System.Nullable(Of Boolean))
      _IsLocked = value
    End Set
  End Property

  ''' <summary>
  ''' Decimal keeps the exact value assigned, with no rounding or scale applied here.
  ''' </summary>
  Private _Recommended As System.Nullable(Of Decimal)

  Public Overridable Property Recommended() As System.Nullable(Of Decimal)
    Get
      Return _Recommended
    End Get
    Set(ByVal value As System.Nullable(Of Decimal))
      _Recommended = value
    End Set
  End Property

  ''' <summary>
  ''' The audit values are stored only; nothing in this class fills CreatedBy, CreatedOn or the
  ''' LastModified pair automatically, so the caller must set them.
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

  ''' <summary>
  ''' DateTime values are copied as given, keeping whatever Kind the caller supplied, with no
  ''' time-zone conversion.
  ''' </summary>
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
