' Holds one parameter row as a plain data entity deriving from AdEntity, with eleven nullable or
' string values set either all at once through the full constructor or one by one through
' properties. Every property reads and writes its own backing field directly, with no validation,
' conversion or change tracking, so whatever a caller stores is returned unchanged. Properties are
' Overridable, so a derived class may replace any accessor.
Namespace Model
''' <summary>
''' x_EDLLoanCostParameter entity.
''' </summary>

Public Class x_EDLLoanCostParameter
    Inherits AdEntity


    ' Fields    

    Private _EDLLoanCostParameterId As Integer?
    ''' <summary>
    ''' No trimming or length check is applied, so Nothing and an empty string are each stored as
    ''' given.
    ''' </summary>
    Private _Code As String
    Private _Description As String
    Private _SequenceNo As Integer?
    ''' <summary>
    ''' This flag is kept as Integer? rather than Boolean, so it has a third state, Nothing, and the
    ''' class accepts any integer, not only 0 and 1.
    ''' </summary>
    Private _IsEnabled As Integer?
    Private _IsReadOnly As Integer?
    Private _IsBold As Integer?
    ''' <summary>
    ''' Nothing in this class fills the audit fields automatically; they change only through the
    ''' full constructor or their setters.
    ''' </summary>
    Private _CreatedBy As Integer?
    Private _CreatedOn As Date?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As Date?

    ' Constructors

    ''' <summary>
    ''' default constructor
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' full constructor
    ''' </summary>
    Public Sub New(ByVal edlloancostparameterid As Integer?, _
        ByVal code As String, _
        ByVal description As String, _
        ByVal sequenceno As Integer?, _
        ByVal isenabled As Integer?, _
        ByVal isreadonly As Integer?, _
        ByVal isbold As Integer?, _
        ByVal createdby As Integer?, _
        ByVal createdon As Date?, _
        ByVal lastmodifiedby As Integer?, _
        ByVal lastmodifiedon As Date?)
        ' Arguments are copied by position into the fields, and several adjacent parameters share
        ' type Integer?, so swapping, say, isreadonly and isbold at a call site compiles and
        ' silently stores each in the other's field.
        _EDLLoanCostParameterId = edlloancostparameterid
        _Code = code
        _Description = description
        _SequenceNo = sequenceno
        _IsEnabled = isenabled
        _IsReadOnly = isreadonly
        _IsBold = isbold
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ' Property accessors

    ''' <summary>
    ''' Property for EDLLoanCostParameterId
    ''' </summary>
    Public Overridable Property EDLLoanCostParameterId() As Integer?
        Get
            ' Returns Nothing when the entity was built with the default constructor and the value
            ' was never set.
            Return _EDLLoanCostParameterId
        End Get
        Set(ByVal value As Integer?)
            _EDLLoanCostParameterId = value
        End Set
    End Property

    ''' <summary>
    ''' Property for Code
    ''' </summary>
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property

    ''' <summary>
    ''' Property for Description
    ''' </summary>
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    ''' <summary>
    ''' Property for SequenceNo
    ''' </summary>
    Public Overridable Property SequenceNo() As Integer?
        Get
            Return _SequenceNo
        End Get
        Set(ByVal value As Integer?)
            _SequenceNo = value
        End Set
    End Property

    ''' <summary>
    ''' Property for IsEnabled
    ''' </summary>
    Public Overridable Property IsEnabled() As Integer?
        Get
            ' With Nothing stored, a test such as If x.IsEnabled = 1 compares against Nothing,
            ' which an If treats as False, so an unset flag reads as disabled.
            Return _IsEnabled
        End Get
        Set(ByVal value As Integer?)
            ' Stores any integer as given, for example 2 or -1, with no mapping to 0 or 1.
            _IsEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Property for IsReadOnly
    ''' </summary>
    Public Overridable Property IsReadOnly() As Integer?
        Get
            Return _IsReadOnly
        End Get
        Set(ByVal value As Integer?)
            _IsReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Property for IsBold
    ''' </summary>
    Public Overridable Property IsBold() As Integer?
        Get
            Return _IsBold
        End Get
        Set(ByVal value As Integer?)
            _IsBold = value
        End Set
    End Property

    ''' <summary>
    ''' Property for CreatedBy
    ''' </summary>
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Property for CreatedOn
    ''' </summary>
    Public Overridable Property CreatedOn() As Date?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Date?)
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Property for LastModifiedBy
    ''' </summary>
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Property for LastModifiedOn
    ''' </summary>
    Public Overridable Property LastModifiedOn() As Date?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Date?)
            ' Setting other properties does not touch this timestamp or LastModifiedBy; both
            ' change only when assigned here or through the constructor.
            _LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
