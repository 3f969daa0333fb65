' Holds one cheque book charge setting as nullable values: two account head ids, a charge amount,
' a per-leaf flag and audit fields. It is filled either property by property after the empty
' constructor, or all at once by the nine-argument constructor, which writes straight into the
' backing fields. Properties only store and return their fields with no validation, and no charge
' is calculated from them here.
Namespace Model
Public Class x_ChequeBookCharges

    #Region "Constructors"

      ''' <summary>
      ''' Leaves every field as Nothing until a property is set.
      ''' </summary>
      Public Sub New()
      End Sub

      ''' <summary>
      ''' The first three arguments are all Integer?, so swapping AccountHeadId and
      ''' AccountHeadIdMapped still compiles and stores them reversed; Nothing is accepted for every
      ''' argument.
      ''' </summary>
      Public Sub New (ByVal chequebookchargesid As Integer?,ByVal accountheadid As Integer?,ByVal accountheadidmapped As Integer?,ByVal charges As Decimal?,ByVal isperleafcharge As Boolean?,ByVal createdby As Integer?,ByVal createdon As DateTime?,ByVal lastmodifiedby As Integer?,ByVal lastmodifiedon As DateTime?)
            ' Fields are assigned directly, so any overridden setter in a derived class is
            ' bypassed during construction.
            Me._ChequeBookChargesId = chequebookchargesid
            Me._AccountHeadId = accountheadid
            Me._AccountHeadIdMapped = accountheadidmapped
            Me._Charges = charges
            Me._IsPerLeafCharge = isperleafcharge
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
      End Sub

#End Region

#Region "Properties"

    Private _ChequeBookChargesId As Integer?
    Public Overridable Property ChequeBookChargesId() As Integer?
        Get
            Return Me._ChequeBookChargesId
        End Get
        Set(ByVal value As Integer?)
            Me._ChequeBookChargesId = value
        End Set
    End Property
    
    Private _AccountHeadId As Integer?
    Public Overridable Property AccountHeadId() As Integer?
        Get
            Return Me._AccountHeadId
        End Get
        Set(ByVal value As Integer?)
            Me._AccountHeadId = value
        End Set
    End Property
    
    Private _AccountHeadIdMapped As Integer?
    ''' <summary>
    ''' AccountHeadIdMapped is independent of AccountHeadId; nothing here requires them to differ or
    ''' both to be set.
    ''' </summary>
    Public Overridable Property AccountHeadIdMapped() As Integer?
        Get
            Return Me._AccountHeadIdMapped
        End Get
        Set(ByVal value As Integer?)
            Me._AccountHeadIdMapped = value
        End Set
    End Property
    
    Private _Charges As Decimal?
    ''' <summary>
    ''' Charges may be Nothing, zero or negative; no range is enforced when it is stored.
    ''' </summary>
    Public Overridable Property Charges() As Decimal?
        Get
            Return Me._Charges
        End Get
        Set(ByVal value As Decimal?)
            Me._Charges = value
        End Set
    End Property
    
    Private _IsPerLeafCharge As Boolean?
    ''' <summary>
    ''' IsPerLeafCharge has three states; in a VB If test a Nothing value behaves as False, so a
    ''' caller that must tell unset from False has to check HasValue.
    ''' </summary>
    Public Overridable Property IsPerLeafCharge() As Boolean?
        Get
            Return Me._IsPerLeafCharge
        End Get
        Set(ByVal value As Boolean?)
            Me._IsPerLeafCharge = value
        End Set
    End Property
    
    Private _CreatedBy As Integer?
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Integer?)
            Me._CreatedBy = value
        End Set
    End Property
    
    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' The audit values are not stamped automatically; they stay Nothing unless the constructor or
    ''' a caller sets them.
    ''' </summary>
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._CreatedOn = value
        End Set
    End Property
    
    Private _LastModifiedBy As Integer?
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            Me._LastModifiedBy = value
        End Set
    End Property
    
    Private _LastModifiedOn As DateTime?
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._LastModifiedOn = value
        End Set
    End Property
    
#End Region

End Class
End Namespace
