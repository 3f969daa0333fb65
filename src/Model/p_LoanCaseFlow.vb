' Holds one record of identifiers, dates, a status, remarks and audit fields, each kept in a
' private field and exposed through a matching property. An object is built either empty, through
' the parameterless constructor and then filled by the setters, or in one step through the
' thirteen-argument constructor. Nothing is computed, checked or shared between instances, so no
' order of calls is required. Option Strict Off lets callers assign values that need implicit
' narrowing conversions.
Option Strict Off
Option Explicit On
Imports System

Namespace Model
Partial Public Class p_LoanCaseFlow
    Inherits AdEntity

    'Default constructor
    Public Sub New()
    End Sub
    
    'Non Default Constructor
    Public Sub New(loancaseflowid As Nullable(Of Integer), loancaseid As Nullable(Of Integer), committeeid As Nullable(Of Integer), appraisaltypeid As Nullable(Of Integer), transactiondate As Nullable(Of Date), grpid As Nullable(Of Integer), remarks As String, status As Nullable(Of Integer), createdby As Nullable(Of Integer), createdon As Nullable(Of Date), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of Date), seqno As Nullable(Of Integer))
        ' Arguments are copied into the fields by position. Most of them share the type Integer?,
        ' so two swapped arguments still compile and silently end up in the wrong fields. Passing
        ' Nothing leaves that field with HasValue False, or Nothing in the case of remarks.
        _LoanCaseFlowId = loancaseflowid
        _LoanCaseId = loancaseid
        _CommitteeId = committeeid
        _AppraisalTypeId = appraisaltypeid
        _TransactionDate = transactiondate
        _GrpId = grpid
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _SeqNo = seqno
    End Sub

    ''' <summary>
    ''' Every field except the remarks string is Nullable, so a field that was never assigned reads
    ''' back as Nothing rather than zero or the minimum date.
    ''' </summary>
    Private _LoanCaseFlowId As Nullable(Of Integer)
    Private _LoanCaseId As Nullable(Of Integer)
    Private _CommitteeId As Nullable(Of Integer)
    Private _AppraisalTypeId As Nullable(Of Integer)
    Private _TransactionDate As Nullable(Of Date)
    Private _GrpId As Nullable(Of Integer)
    Private _Remarks As String
    Private _Status As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)
    Private _SeqNo As Nullable(Of Integer)


    ''' <summary>
    ''' Each property is Overridable, so a derived class can replace its getter or setter. As
    ''' written, each getter returns its field and each setter stores the value unchanged.
    ''' </summary>
    Public Overridable Property [LoanCaseFlowId]() As Nullable(Of Integer)
        Get
            Return _LoanCaseFlowId
        End Get

        Set
            _LoanCaseFlowId = value
        End Set
    End Property
    Public Overridable Property [LoanCaseId]() As Nullable(Of Integer)
        Get
            Return _LoanCaseId
        End Get

        Set
            _LoanCaseId = value
        End Set
    End Property
    Public Overridable Property [CommitteeId]() As Nullable(Of Integer)
        Get
            Return _CommitteeId
        End Get

        Set
            _CommitteeId = value
        End Set
    End Property
    Public Overridable Property [AppraisalTypeId]() As Nullable(Of Integer)
        Get
            Return _AppraisalTypeId
        End Get

        Set
            _AppraisalTypeId = value
        End Set
    End Property
    ''' <summary>
    ''' The date is stored exactly as given, with no time zone or range adjustment.
    ''' </summary>
    Public Overridable Property [TransactionDate]() As Nullable(Of Date)
        Get
            Return _TransactionDate
        End Get

        Set
            _TransactionDate = value
        End Set
    End Property
    Public Overridable Property [GrpId]() As Nullable(Of Integer)
        Get
            Return _GrpId
        End Get

        Set
            _GrpId = value
        End Set
    End Property
    ''' <summary>
    ''' Remarks are kept as given, including Nothing or an empty string, with no trimming or length
    ''' limit.
    ''' </summary>
    Public Overridable Property [Remarks]() As String
        Get
            Return _Remarks
        End Get

        Set
            _Remarks = value
        End Set
    End Property
    Public Overridable Property [Status]() As Nullable(Of Integer)
        Get
            Return _Status
        End Get

        Set
            _Status = value
        End Set
    End Property
    Public Overridable Property [CreatedBy]() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get

        Set
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' No audit value in this class is filled in automatically. Each one holds whatever the
    ''' constructor or a caller assigns.
    ''' </summary>
    Public Overridable Property [CreatedOn]() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get

        Set
            _CreatedOn = value
        End Set
    End Property
    Public Overridable Property [LastModifiedBy]() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get

        Set
            _LastModifiedBy = value
        End Set
    End Property
    Public Overridable Property [LastModifiedOn]() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get

        Set
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' The sequence number is only stored here, and this class enforces no ordering or uniqueness
    ''' on it.
    ''' </summary>
    Public Overridable Property [SeqNo]() As Nullable(Of Integer)
        Get
            Return _SeqNo
        End Get

        Set
            _SeqNo = value
        End Set
    End Property
   
End Class
End Namespace
