Namespace Model

''' <summary>
''' Entity type for rbi_Statement4
''' </summary>
Public Class rbi_Statement4
    Inherits AdEntity

#Region "Default Constructor"

    ''' <summary>
    ''' Creates an empty entity whose own fields all start as Nothing, after the AdEntity
    ''' constructor has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Fills all eight fields at once by assigning the backing fields directly. Overrides of the
    ''' Overridable setters in a derived class therefore do not run during construction. VB still
    ''' calls the parameterless base constructor implicitly.
    ''' </summary>
    Public Sub New(statementid As System.Nullable(Of Integer), blockno As System.Nullable(Of Integer), caption As String, parentstatementid As System.Nullable(Of Integer), sequenceno As System.Nullable(Of Integer), isbold As System.Nullable(Of Integer), isformula As System.Nullable(Of Integer), paramvalue As String)
        _StatementId = statementid
        _BlockNo = blockno
        _Caption = caption
        _ParentStatementId = parentstatementid
        _SequenceNo = sequenceno
        _IsBold = isbold
        _IsFormula = isformula
        _ParamValue = paramvalue
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Each property is Overridable and backed by a Nullable or String field, so Nothing means no
    ''' value. The names match the columns rbi_Statement2Dalc reads and writes.
    ''' </summary>
    Private _StatementId As System.Nullable(Of Integer)
    Public Overridable Property StatementId() As System.Nullable(Of Integer)
        Get
            Return _StatementId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _StatementId = value
        End Set
    End Property

    Private _BlockNo As System.Nullable(Of Integer)
    Public Overridable Property BlockNo() As System.Nullable(Of Integer)
        Get
            Return _BlockNo
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _BlockNo = value
        End Set
    End Property

    Private _Caption As String
    Public Overridable Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property

    Private _ParentStatementId As System.Nullable(Of Integer)
    Public Overridable Property ParentStatementId() As System.Nullable(Of Integer)
        Get
            Return _ParentStatementId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ParentStatementId = value
        End Set
    End Property

    Private _SequenceNo As System.Nullable(Of Integer)
    Public Overridable Property SequenceNo() As System.Nullable(Of Integer)
        Get
            Return _SequenceNo
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _SequenceNo = value
        End Set
    End Property

    ''' <summary>
    ''' IsBold and IsFormula hold Integer flags rather than Boolean values.
    ''' </summary>
    Private _IsBold As System.Nullable(Of Integer)
    Public Overridable Property IsBold() As System.Nullable(Of Integer)
        Get
            Return _IsBold
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _IsBold = value
        End Set
    End Property

    Private _IsFormula As System.Nullable(Of Integer)
    Public Overridable Property IsFormula() As System.Nullable(Of Integer)
        Get
            Return _IsFormula
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _IsFormula = value
        End Set
    End Property

    Private _ParamValue As String
    Public Overridable Property ParamValue() As String
        Get
            Return _ParamValue
        End Get
        Set(ByVal value As String)
            _ParamValue = value
        End Set
    End Property

#End Region

End Class

End Namespace
