' A plain data holder that inherits AdEntity and keeps nine nullable values, each behind an
' Overridable property that reads and writes its backing field directly. Every field is nullable,
' so Nothing marks a value that was never set, as distinct from zero, False or a real date.
Namespace Model
Public Class x_FDTransfer
 Inherits AdEntity
 ''' <summary>
 ''' Backing fields start as Nothing, and nothing in this class assigns defaults.
 ''' </summary>
 Private _FDTransferId As System.Nullable(Of Int32)
 Private _CertificateNumber As System.Nullable(Of Int32)
 Private _TransactionDate As System.Nullable(Of DateTime)
 Private _CreatedBy As System.Nullable(Of Int32)
 Private _CreatedOn As System.Nullable(Of DateTime)
 Private _LastModifiedBy As System.Nullable(Of Int32)
 Private _LastModifiedOn As System.Nullable(Of DateTime)
 Private _isPreMatured As System.Nullable(Of Boolean)
 Private _InterestRate As System.Nullable(Of Decimal)

 ''' <summary>
 ''' Leaves every field Nothing, so callers fill the object afterwards through the property setters.
 ''' </summary>
 Public Sub New()
 End Sub
 ''' <summary>
 ''' Arguments are positional and several share a type, so callers must keep this order: id,
 ''' certificate number, transaction date, created by, created on, last modified by, last modified
 ''' on, pre-matured flag, interest rate.
 ''' </summary>
 Public Sub New(ByVal fdtransferid As System.Nullable(Of Int32), ByVal certificatenumber As System.Nullable(Of Int32), ByVal transactiondate As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal isprematured As System.Nullable(Of Boolean), ByVal interestrate As System.Nullable(Of Decimal))
  Me._FDTransferId = fdtransferid
  Me._CertificateNumber = certificatenumber
  Me._TransactionDate = transactiondate
  Me._CreatedBy = createdby
  Me._CreatedOn = createdon
  Me._LastModifiedBy = lastmodifiedby
  Me._LastModifiedOn = lastmodifiedon
  Me._isPreMatured = isprematured
  Me._InterestRate = interestrate
 End Sub

 ''' <summary>
 ''' Getters and setters pass values straight through with no validation; being Overridable, a
 ''' derived class can replace either side.
 ''' </summary>
 Public Overridable Property FDTransferId() As System.Nullable(Of Int32)
  Get
   Return _FDTransferId
  End Get
  Set(ByVal value As System.Nullable(Of Int32))
   _FDTransferId = value
  End Set
 End Property
 Public Overridable Property CertificateNumber() As System.Nullable(Of Int32)
  Get
   Return _CertificateNumber
  End Get
  Set(ByVal value As System.Nullable(Of Int32))
   _CertificateNumber = value
  End Set
 End Property
 Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
  Get
   Return _TransactionDate
  End Get
  Set(ByVal value As System.Nullable(Of DateTime))
   _TransactionDate = value
  End Set
 End Property
 Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
  Get
   Return _CreatedBy
  End Get
  Set(ByVal value As System.Nullable(Of Int32))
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
 Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
  Get
   Return _LastModifiedBy
  End Get
  Set(ByVal value As System.Nullable(Of Int32))
   _LastModifiedBy = value
  End Set
 End Property
 Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
  Get
   Return _LastModifiedOn
  End Get
  Set(ByVal value As System.Nullable(Of DateTime))
   _LastModifiedOn = value
  End Set
 End Property
 ''' <summary>
 ''' Three states are possible here: True, False, or Nothing when unset.
 ''' </summary>
 Public Overridable Property isPreMatured() As System.Nullable(Of Boolean)
  Get
   Return _isPreMatured
  End Get
  Set(ByVal value As System.Nullable(Of Boolean))
   _isPreMatured = value
  End Set
 End Property
 Public Overridable Property InterestRate() As System.Nullable(Of Decimal)
  Get
   Return _InterestRate
  End Get
  Set(ByVal value As System.Nullable(Of Decimal))
   ' Any Decimal is stored unchecked, including negative values and Nothing.
   _InterestRate = value
  End Set
 End Property

End Class
End Namespace
