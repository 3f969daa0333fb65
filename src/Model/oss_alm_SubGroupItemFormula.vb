' A mutable data holder for one sub-group item formula record, holding ten nullable values:
' identifiers, a constant, an operator id, a sequence number and audit fields. Values come in
' either through the full constructor or by setting properties one at a time after using the empty
' constructor. Each public property reads or writes exactly one private field, with no validation,
' defaulting or side effects. No state is shared between instances.
Namespace Model

''' <summary>
''' This object represents the properties and methods of a oss_alm_SubGroupItemFormula.
''' </summary>
Public Class oss_alm_SubGroupItemFormula

#Region " Class Member Declarations "

    ''' <summary>
    ''' Every field is Nullable, so "no value supplied" is Nothing (HasValue = False) rather than 0
    ''' or a default date.
    ''' </summary>
    Private _SubGroupItemFormulaId As Nullable(Of Integer)
    Private _SubGroupItemId As Nullable(Of Integer)
    Private _LinkItemId As Nullable(Of Integer)
    ''' <summary>
    ''' Decimal stores base-10 values exactly, so a constant such as 0.1 is kept without the
    ''' rounding a Double would introduce.
    ''' </summary>
    Private _ConstantValue As Nullable(Of Decimal)
    Private _OperatorId As Nullable(Of Integer)
    Private _SeqNo As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    ''' <summary>
    ''' Date is the Visual Basic keyword for System.DateTime, so these Date fields match the
    ''' DateTime constructor parameters and properties with no conversion.
    ''' </summary>
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)

#End Region

#Region " Class Property Declarations "

    ''' <summary>
    ''' Leaves all ten fields as Nothing, so callers must assign each property they need afterwards.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are copied into fields by position without any checks, and Nothing leaves a field
    ''' empty. Seven parameters share the Integer? type, so swapping two of them, such as operatorid
    ''' and seqno, still compiles and silently stores the wrong values.
    ''' </summary>
    Public Sub New(ByVal subgroupitemformulaid As Nullable(Of Integer), ByVal subgroupitemid As Nullable(Of Integer), ByVal linkitemid As Nullable(Of Integer), ByVal constantvalue As Nullable(Of Decimal), ByVal operatorid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _SubGroupItemFormulaId = subgroupitemformulaid
        _SubGroupItemId = subgroupitemid
        _LinkItemId = linkitemid
        _ConstantValue = constantvalue
        _OperatorId = operatorid
        _SeqNo = seqno
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Overridable lets a derived class replace this getter or setter. Because Nullable(Of Integer)
    ''' is a structure, the getter returns a copy, and changing that copy does not change the stored
    ''' field.
    ''' </summary>
    Public Overridable Property SubGroupItemFormulaId() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _SubGroupItemFormulaId
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SubGroupItemFormulaId = value
        End Set
    End Property

    Public Overridable Property SubGroupItemId() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _SubGroupItemId
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SubGroupItemId = value
        End Set
    End Property

    Public Overridable Property LinkItemId() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _LinkItemId
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LinkItemId = value
        End Set
    End Property

    Public Overridable Property ConstantValue() As Nullable(Of Decimal)
        Get
            Dim retVal As Nullable(Of Decimal)
            retVal = _ConstantValue
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _ConstantValue = value
        End Set
    End Property

    Public Overridable Property OperatorId() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _OperatorId
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _OperatorId = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any Integer or Nothing, and nothing here checks for duplicate or
    ''' out-of-range sequence numbers.
    ''' </summary>
    Public Overridable Property SeqNo() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _SeqNo
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SeqNo = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _CreatedBy
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Audit values are never filled in automatically, so a timestamp stays Nothing unless the
    ''' caller sets it.
    ''' </summary>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Dim retVal As Nullable(Of DateTime)
            retVal = _CreatedOn
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Dim retVal As Nullable(Of Integer)
            retVal = _LastModifiedBy
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Stores whatever value it is given, and nothing here compares it against CreatedOn.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Dim retVal As Nullable(Of DateTime)
            retVal = _LastModifiedOn
            Return retVal
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class

End Namespace
