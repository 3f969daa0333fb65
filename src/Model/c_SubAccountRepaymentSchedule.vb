' Holds one repayment schedule row for a sub-account as a plain in-memory object with no logic of
' its own. Every value is a nullable type, so a field that was never set reads as Nothing rather
' than zero or a default date. Data enters either through the full constructor or through the
' property setters, and leaves through the getters. No method checks, rounds or derives any value.
Imports Microsoft.VisualBasic
Imports System

Namespace Model


Public Class c_SubAccountRepaymentSchedule
    ''' <summary>
    ''' Leaves every backing field Nothing, so a caller filling the object property by property must
    ''' set each value it later reads with .Value, or that read throws.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional, and several neighbours share a type (Int32? or Decimal?), so
    ''' swapping, say, totalinstallments and currentinstallmentnumber still compiles and silently
    ''' stores each in the other's field.
    ''' </summary>
    Public Sub New( _
        ByVal subaccountrepaymentscheduleid As Int32?, _
        ByVal subaccountid As Int32?, _
        ByVal expecteddate As DateTime?, _
        ByVal totalinstallments As Int32?, _
        ByVal currentinstallmentnumber As Int32?, _
        ByVal emi As Decimal?, _
        ByVal expectedbalance As Decimal?, _
        ByVal interestrate As Decimal?, _
        ByVal expectedinterestamount As Decimal?, _
        ByVal principalamount As Decimal?, _
        ByVal createdby As Int32?, _
        ByVal createdon As DateTime?, _
        ByVal lastmodifiedby As Int32?, _
        ByVal lastmodifiedon As DateTime?)

        ' Assigns backing fields directly rather than going through the Overridable properties, so
        ' a subclass that overrides a setter does not see values passed here.
        _SubAccountRepaymentScheduleId = subaccountrepaymentscheduleid
        _SubAccountId = subaccountid
        _ExpectedDate = expecteddate
        _TotalInstallments = totalinstallments
        _CurrentInstallmentNumber = currentinstallmentnumber
        _EMI = emi
        _ExpectedBalance = expectedbalance
        _InterestRate = interestrate
        _ExpectedInterestAmount = expectedinterestamount
        _PrincipalAmount = principalamount
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    Private _SubAccountRepaymentScheduleId As Int32?
    Public Overridable Property SubAccountRepaymentScheduleId() As Int32?
        Get
            Return _SubAccountRepaymentScheduleId
        End Get
        Set(ByVal Value As Int32?)
            _SubAccountRepaymentScheduleId = Value
        End Set
    End Property
    Private _SubAccountId As Int32?
    Public Overridable Property SubAccountId() As Int32?
        Get
            Return _SubAccountId
        End Get
        Set(ByVal Value As Int32?)
            _SubAccountId = Value
        End Set
    End Property
    Private _ExpectedDate As DateTime?
    Public Overridable Property ExpectedDate() As DateTime?
        Get
            Return _ExpectedDate
        End Get
        Set(ByVal Value As DateTime?)
            _ExpectedDate = Value
        End Set
    End Property
    Private _TotalInstallments As Int32?
    ''' <summary>
    ''' Nothing ties this to CurrentInstallmentNumber: a current number above the total, zero or
    ''' negative is stored exactly as given.
    ''' </summary>
    Public Overridable Property TotalInstallments() As Int32?
        Get
            Return _TotalInstallments
        End Get
        Set(ByVal Value As Int32?)
            _TotalInstallments = Value
        End Set
    End Property
    Private _CurrentInstallmentNumber As Int32?
    Public Overridable Property CurrentInstallmentNumber() As Int32?
        Get
            Return _CurrentInstallmentNumber
        End Get
        Set(ByVal Value As Int32?)
            _CurrentInstallmentNumber = Value
        End Set
    End Property
    Private _EMI As Decimal?
    ''' <summary>
    ''' The Decimal amounts below are stored exactly as passed, with no rounding and no derivation
    ''' from one another. Keeping them consistent with each other and with InterestRate is left to
    ''' whoever fills the object.
    ''' </summary>
    Public Overridable Property EMI() As Decimal?
        Get
            Return _EMI
        End Get
        Set(ByVal Value As Decimal?)
            _EMI = Value
        End Set
    End Property
    Private _ExpectedBalance As Decimal?
    Public Overridable Property ExpectedBalance() As Decimal?
        Get
            Return _ExpectedBalance
        End Get
        Set(ByVal Value As Decimal?)
            _ExpectedBalance = Value
        End Set
    End Property
    Private _InterestRate As Decimal?
    ''' <summary>
    ''' Stored as a bare number; nothing here fixes whether it is a fraction or a percentage, so
    ''' callers must agree on the scale.
    ''' </summary>
    Public Overridable Property InterestRate() As Decimal?
        Get
            Return _InterestRate
        End Get
        Set(ByVal Value As Decimal?)
            _InterestRate = Value
        End Set
    End Property
    Private _ExpectedInterestAmount As Decimal?
    Public Overridable Property ExpectedInterestAmount() As Decimal?
        Get
            Return _ExpectedInterestAmount
        End Get
        Set(ByVal Value As Decimal?)
            _ExpectedInterestAmount = Value
        End Set
    End Property
    Private _PrincipalAmount As Decimal?
    Public Overridable Property PrincipalAmount() As Decimal?
        Get
            Return _PrincipalAmount
        End Get
        Set(ByVal Value As Decimal?)
            _PrincipalAmount = Value
        End Set
    End Property
    Private _CreatedBy As Int32?
    ''' <summary>
    ''' The audit fields are never filled automatically, and changing another property does not
    ''' touch LastModifiedBy or LastModifiedOn; the caller must set them.
    ''' </summary>
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Int32?)
            _CreatedBy = Value
        End Set
    End Property
    Private _CreatedOn As DateTime?
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property
    Private _LastModifiedBy As Int32?
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Int32?)
            _LastModifiedBy = Value
        End Set
    End Property
    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Overridable, like every property here, so a subclass may add behaviour on get or set, but
    ''' only for writes made through the property rather than the constructor.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
