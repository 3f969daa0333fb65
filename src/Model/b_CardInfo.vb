' Holds one card record as a plain data carrier: thirteen private fields, each exposed through a
' matching overridable property. The fields are filled either one property at a time after the
' empty constructor or all at once through the full constructor. Nothing is validated or derived:
' each getter returns what was last stored, and each setter overwrites it. Most fields are
' nullable, so an unset value stays Nothing instead of becoming zero, False or DateTime.MinValue.
Imports Pelravia.AdDataAccessObject
Namespace Model
Public Class b_CardInfo
    Inherits AdEntity

#Region " Private variables for properties"
    ''' <summary>
    ''' CardNo and CardType are the only String fields; when the empty constructor is used, both
    ''' start as Nothing.
    ''' </summary>
    Private _CardNo As String
    ''' <summary>
    ''' Each Nullable field starts with HasValue False, and reading its Value before a value is
    ''' assigned throws InvalidOperationException.
    ''' </summary>
    Private _AccountId As System.Nullable(Of Integer)
    Private _IssueDate As System.Nullable(Of DateTime)
    Private _ValidUpTo As System.Nullable(Of DateTime)
    Private _CardType As String
    ''' <summary>
    ''' IsActive and IsPassed have three states (True, False or no value), so callers must decide
    ''' how Nothing is treated.
    ''' </summary>
    Private _IsActive As System.Nullable(Of Boolean)
    Private _EnteredBy As System.Nullable(Of Integer)
    Private _PassedBy As System.Nullable(Of Integer)
    Private _IsPassed As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifyBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region

    ''' <summary>
    ''' Leaves every field at its default for callers that set the properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments map by position to the fields of the same name. Many share the type Nullable(Of
    ''' Integer) or Nullable(Of DateTime), so passing createdby where enteredby belongs still
    ''' compiles and silently swaps the two values.
    ''' </summary>
    Public Sub New(ByVal cardno As String, ByVal accountid As System.Nullable(Of Integer), ByVal issuedate As System.Nullable(Of DateTime), ByVal validupto As System.Nullable(Of DateTime), ByVal cardtype As String, ByVal isactive As System.Nullable(Of Boolean), ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal ispassed As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        ' Writes the backing fields directly rather than through the properties, so a setter
        ' overridden in a derived class does not run during construction.
        _CardNo = cardno
        _AccountId = accountid
        _IssueDate = issuedate
        _ValidUpTo = validupto
        _CardType = cardtype
        _IsActive = isactive
        _EnteredBy = enteredby
        _PassedBy = passedby
        _IsPassed = ispassed
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub

#Region " Public Properties "
    ''' <summary>
    ''' Overridable lets a derived class intercept reads and writes; the base implementation only
    ''' reads or writes the backing field.
    ''' </summary>
    Public Overridable Property CardNo() As String
        Get
            Return _CardNo
        End Get
        Set(ByVal value As String)
            _CardNo = value
        End Set
    End Property
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountId = value
        End Set
    End Property
    Public Overridable Property IssueDate() As System.Nullable(Of DateTime)
        Get
            Return _IssueDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _IssueDate = value
        End Set
    End Property
    Public Overridable Property ValidUpTo() As System.Nullable(Of DateTime)
        Get
            Return _ValidUpTo
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _ValidUpTo = value
        End Set
    End Property
    Public Overridable Property CardType() As String
        Get
            Return _CardType
        End Get
        Set(ByVal value As String)
            _CardType = value
        End Set
    End Property
    Public Overridable Property IsActive() As System.Nullable(Of Boolean)
        Get
            Return _IsActive
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsActive = value
        End Set
    End Property
    Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _EnteredBy = value
        End Set
    End Property
    Public Overridable Property PassedBy() As System.Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _PassedBy = value
        End Set
    End Property
    Public Overridable Property IsPassed() As System.Nullable(Of Boolean)
        Get
            Return _IsPassed
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsPassed = value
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
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' No step here updates LastModifyBy or LastModifiedOn when other properties change; callers
    ''' must set them explicitly.
    ''' </summary>
    Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifyBy = value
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
