' Holds one allowance or deduction record as a plain data object, with no behaviour beyond storing
' and returning values. Each property reads and writes its own private field directly, so fields
' are never shared and no call order is required. Values enter either all at once through the full
' constructor or one at a time through the setters. No validation, defaulting or change
' notification happens anywhere in the class.
Imports System

Namespace Model 
Public Class s_AllowanceDeduction
    ''' <summary>
    ''' Every value field is Nullable or a String, so any of them can be Nothing; a record built
    ''' with the empty constructor has all fields unset.
    ''' </summary>
    Private _AllowanceDeductionID As Nullable(Of Int32)
    Private _Code As String
    Private _Name As String
    Private _Sequence As Nullable(Of Int32)
    Private _Type As String
    ''' <summary>
    ''' Status and OffPayroll are three-state values (True, False or Nothing), so callers must
    ''' decide how an unset value is treated rather than assume False.
    ''' </summary>
    Private _Status As Nullable(Of Boolean)
    Private _OffPayroll As Nullable(Of Boolean)
    Private _Nature As String
    Private _AccountHeadId As Nullable(Of Int32)
    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' The audit fields are never filled in automatically; whoever creates or updates the object
    ''' must set the user ids and timestamps.
    ''' </summary>
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifyBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Limit accepts any Decimal, including zero or negative numbers, because nothing here checks
    ''' its range.
    ''' </summary>
    Private _Limit As Nullable(Of Decimal)

    ''' <summary>
    ''' Leaves every field at Nothing so values can be assigned later through the properties.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its field in parameter order without checking it, so passing the
    ''' values in the wrong order silently misassigns them, for example swapping createdby and
    ''' lastmodifyby.
    ''' </summary>
    Public Sub New(ByVal allowancedeductionid As Nullable(Of Int32), ByVal code As String, ByVal name As String, ByVal sequence As Nullable(Of Int32), ByVal type As String, ByVal status As Nullable(Of Boolean), ByVal offpayroll As Nullable(Of Boolean), ByVal nature As String, ByVal accountheadid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal limit As Nullable(Of Decimal))
        _AllowanceDeductionID = allowancedeductionid
        _Code = code
        _Name = name
        _Sequence = sequence
        _Type = type
        _Status = status
        _OffPayroll = offpayroll
        _Nature = nature
        _AccountHeadId = accountheadid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
        _Limit = limit
    End Sub

    ''' <summary>
    ''' All properties are Overridable, so a subclass can intercept any get or set; the base
    ''' versions only return or replace the stored field.
    ''' </summary>
    Public Overridable Property AllowanceDeductionID() As Nullable(Of Int32)
        Get
            Return _AllowanceDeductionID
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _AllowanceDeductionID = value
        End Set
    End Property

    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property

    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Sequence is stored as given, so nothing prevents two records from sharing the same sequence
    ''' value.
    ''' </summary>
    Public Overridable Property Sequence() As Nullable(Of Int32)
        Get
            Return _Sequence
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _Sequence = value
        End Set
    End Property

    Public Overridable Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Public Overridable Property Status() As Nullable(Of Boolean)
        Get
            Return _Status
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _Status = value
        End Set
    End Property

    Public Overridable Property OffPayroll() As Nullable(Of Boolean)
        Get
            Return _OffPayroll
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _OffPayroll = value
        End Set
    End Property

    Public Overridable Property Nature() As String
        Get
            Return _Nature
        End Get
        Set(ByVal value As String)
            _Nature = value
        End Set
    End Property

    Public Overridable Property AccountHeadId() As Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _AccountHeadId = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifyBy = value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the stored limit outright, so assigning Nothing clears it.
    ''' </summary>
    Public Overridable Property Limit() As Nullable(Of Decimal)
        Get
            Return _Limit
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _Limit = value
        End Set
    End Property

End Class

End Namespace
