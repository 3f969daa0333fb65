#Region "Namespaces"
Imports System
#End Region

Namespace Model
''' <summary>
'''This  class reprents h_LeaveAllocation data.
''' </summary>  
Public Class h_LeaveAllocation
    Inherits AdEntity
#Region "Variables Region"

    ''' <summary>
    ''' Every field is Nullable, so "no value" (Nothing) can be told apart from a real 0 or a real
    ''' date.
    ''' </summary>
    Dim _LeaveAllocationId As System.Nullable(Of Integer)
    Dim _DesignationId As System.Nullable(Of Integer)
    Dim _FinancialYearId As System.Nullable(Of Integer)
    Dim _CreatedBy As System.Nullable(Of Integer)
    Dim _CreatedOn As System.Nullable(Of DateTime)
    Dim _LastModifiedBy As System.Nullable(Of Integer)
    Dim _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Contructor Region"

    ''' <summary>
    ''' The default constructor leaves every field as Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets all seven fields in one call. Any argument may be Nothing, which leaves that field
    ''' without a value.
    ''' </summary>
    Public Sub New(ByVal leaveallocationid As System.Nullable(Of Integer), ByVal designationid As System.Nullable(Of Integer), ByVal financialyearid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))

        _LeaveAllocationId = leaveallocationid
        _DesignationId = designationid
        _FinancialYearId = financialyearid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region "Public Member Variables"

    ''' <summary>
    ''' The properties only read and write their backing fields, with no checks. They are
    ''' Overridable, so a derived class can add behaviour to any of them.
    ''' </summary>
    Public Overridable Property LeaveAllocationId() As System.Nullable(Of Integer)
        Get
            Return _LeaveAllocationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LeaveAllocationId = value
        End Set
    End Property

    Public Overridable Property DesignationId() As System.Nullable(Of Integer)
        Get
            Return _DesignationId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DesignationId = value
        End Set
    End Property

    Public Overridable Property FinancialYearId() As System.Nullable(Of Integer)
        Get
            Return _FinancialYearId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _FinancialYearId = value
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

    ''' <summary>
    ''' Both date fields hold DateTime values, and no conversion or sentinel handling is done in
    ''' this class.
    ''' </summary>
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
