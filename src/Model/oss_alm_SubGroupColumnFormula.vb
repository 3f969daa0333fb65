' Holds one record of ten nullable values (an id, two other integer references, a decimal
' constant, an operator id, a sequence number and four created/modified audit values) with no
' logic of its own. Callers either use the empty constructor and set each property, or pass all
' ten values to the full constructor.
Imports System
Imports Microsoft.VisualBasic
Namespace Model
Public Class oss_alm_SubGroupColumnFormula
    ''' <summary>
    ''' Every field is Nullable, so a default-constructed instance has all ten values empty
    ''' (HasValue False) rather than zero or the minimum date.
    ''' </summary>
    Private _SubGroupColumnFormulaId As Nullable(Of Integer)
    Private _SubGroupColumnId As Nullable(Of Integer)
    Private _LinkColumnId As Nullable(Of Integer)
    ''' <summary>
    ''' Decimal keeps exact base-ten digits, so a constant such as 0.1 is stored exactly as 0.1
    ''' rather than a binary approximation.
    ''' </summary>
    Private _ConstantValue As Nullable(Of Decimal)
    Private _OperatorId As Nullable(Of Integer)
    Private _SeqNo As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)

    ''' <summary>
    ''' Leaves every field Nothing, so each property must be set afterwards to carry a value.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the ten arguments into the fields in declaration order without any checks. Eight
    ''' parameters are Integer?, so swapped positional arguments still compile; passing them by name
    ''' avoids that.
    ''' </summary>
    Public Sub New(ByVal subgroupcolumnformulaid As Nullable(Of Integer), ByVal subgroupcolumnid As Nullable(Of Integer), ByVal linkcolumnid As Nullable(Of Integer), ByVal constantvalue As Nullable(Of Decimal), ByVal operatorid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        _SubGroupColumnFormulaId = subgroupcolumnformulaid
        _SubGroupColumnId = subgroupcolumnid
        _LinkColumnId = linkcolumnid
        _ConstantValue = constantvalue
        _OperatorId = operatorid
        _SeqNo = seqno
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Every property is Overridable, so a derived class can replace its getter or setter. Each
    ''' base accessor only reads or writes its field, with no validation or change tracking.
    ''' </summary>
    Public Overridable Property SubGroupColumnFormulaId() As Nullable(Of Integer)
        Get
            Return _SubGroupColumnFormulaId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SubGroupColumnFormulaId = value
        End Set
    End Property

    Public Overridable Property SubGroupColumnId() As Nullable(Of Integer)
        Get
            Return _SubGroupColumnId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SubGroupColumnId = value
        End Set
    End Property

    Public Overridable Property LinkColumnId() As Nullable(Of Integer)
        Get
            Return _LinkColumnId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LinkColumnId = value
        End Set
    End Property

    Public Overridable Property ConstantValue() As Nullable(Of Decimal)
        Get
            Return _ConstantValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _ConstantValue = value
        End Set
    End Property

    Public Overridable Property OperatorId() As Nullable(Of Integer)
        Get
            Return _OperatorId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _OperatorId = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; the class enforces no range, uniqueness or ordering on this value.
    ''' </summary>
    Public Overridable Property SeqNo() As Nullable(Of Integer)
        Get
            Return _SeqNo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SeqNo = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The Date keeps whatever Kind the caller supplied, and Nothing means the value is unset.
    ''' </summary>
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This value is not refreshed when other properties change, so callers must set it themselves.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
