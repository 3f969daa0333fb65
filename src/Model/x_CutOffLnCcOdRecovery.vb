Option Strict Off

Imports System


Namespace Model

  '''<summary>
  ''' The Model class details of table x_CutOffLnCcOdRecovery.
  ''' </summary>
    Public Class x_CutOffLnCcOdRecovery


#Region "Class Member Declarations"
    ''' <summary>
    ''' Every field is Nullable, so a NULL column can be held as "no value" instead of a default
    ''' such as 0 or an empty date.
    ''' </summary>
    Private _CutOffLnCcOdRecoveryId As Nullable(Of Int32)
    Private _AccountId As Nullable(Of Int32)
    Private _CutOffDate As Nullable(Of DateTime)
    Private _RecoveryAmount As Nullable(Of Decimal)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field without a value until a property or the other constructor sets it.
    ''' </summary>
    Public Sub New()
    End Sub 'New

    ''' <summary>
    ''' Copies each argument into its field unchanged. Any argument may be Nothing, which leaves
    ''' that field without a value.
    ''' </summary>
    Public Sub New(ByVal cutofflnccodrecoveryid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal cutoffdate As Nullable(Of DateTime), ByVal recoveryamount As Nullable(Of Decimal), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
      Me._CutOffLnCcOdRecoveryId = cutofflnccodrecoveryid
      Me._AccountId = accountid
      Me._CutOffDate = cutoffdate
      Me._RecoveryAmount = recoveryamount
      Me._CreatedBy = createdby
      Me._CreatedOn = createdon
      Me._LastModifiedBy = lastmodifiedby
      Me._LastModifiedOn = lastmodifiedon
    End Sub 'New

#End Region

#Region "Class Property Declarations"

    ''' <summary>
    ''' Every property is a plain pass-through to its field with no checks. Each is Overridable, so
    ''' a subclass can change how a value is read or stored.
    ''' </summary>
    Public Overridable Property CutOffLnCcOdRecoveryId() As Nullable(Of Int32)
      Get
        Return Me._CutOffLnCcOdRecoveryId
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        Me._CutOffLnCcOdRecoveryId = Value
      End Set
    End Property

    Public Overridable Property AccountId() As Nullable(Of Int32)
      Get
        Return Me._AccountId
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        Me._AccountId = Value
      End Set
    End Property

    Public Overridable Property CutOffDate() As Nullable(Of DateTime)
      Get
        Return Me._CutOffDate
      End Get
      Set(ByVal Value As Nullable(Of DateTime))
        Me._CutOffDate = Value
      End Set
    End Property

    ''' <summary>
    ''' The recovery amount is held as Decimal, so monetary values keep exact decimal digits with no
    ''' binary rounding.
    ''' </summary>
    Public Overridable Property RecoveryAmount() As Nullable(Of Decimal)
      Get
        Return Me._RecoveryAmount
      End Get
      Set(ByVal Value As Nullable(Of Decimal))
        Me._RecoveryAmount = Value
      End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Int32)
      Get
        Return Me._CreatedBy
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        Me._CreatedBy = Value
      End Set
    End Property

    ''' <summary>
    ''' The created and last-modified values are only stored here. This class never sets them on its
    ''' own.
    ''' </summary>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
      Get
        Return Me._CreatedOn
      End Get
      Set(ByVal Value As Nullable(Of DateTime))
        Me._CreatedOn = Value
      End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
      Get
        Return Me._LastModifiedBy
      End Get
      Set(ByVal Value As Nullable(Of Int32))
        Me._LastModifiedBy = Value
      End Set
    End Property

    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
      Get
        Return Me._LastModifiedOn
      End Get
      Set(ByVal Value As Nullable(Of DateTime))
        Me._LastModifiedOn = Value
      End Set
    End Property
#End Region


  End Class 'End of Class

End Namespace
