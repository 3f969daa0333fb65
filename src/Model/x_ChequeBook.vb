' Holds one cheque book record as a set of nullable values with no behaviour of its own. A caller
' either builds it empty and sets properties one by one, or passes every value at once through the
' fifteen-argument constructor, which stores them straight into the backing fields. Each property
' reads and writes only its own private field, with no validation, conversion or change
' notification, so whatever is stored comes back unchanged. No property depends on another, and
' nothing is computed from the stored values.
Namespace Model
Public Class x_ChequeBook

    #Region "Constructors"

      ''' <summary>
      ''' Leaves every field as Nothing, so each property reads as Nothing until it is set; a caller
      ''' that reads .Value on one of them before that gets an InvalidOperationException unless it
      ''' checks HasValue first.
      ''' </summary>
      Public Sub New()
      End Sub

      ''' <summary>
      ''' Arguments are taken by position, and eleven of them are Integer?, so passing two ids in
      ''' the wrong order still compiles and silently stores them in the wrong fields; Nothing is
      ''' accepted for every argument and kept as Nothing.
      ''' </summary>
      Public Sub New (ByVal chequebookid As Integer?,ByVal accounttypeid As Integer?,ByVal accountid As Integer?,ByVal employeeid As Integer?,ByVal chequebooknumber As Integer?,ByVal numberofleaves As Integer?,ByVal startingnumber As Integer?,ByVal issuedate As DateTime?,ByVal enteredby As Integer?,ByVal passedby As Integer?,ByVal createdby As Integer?,ByVal createdon As DateTime?,ByVal lastmodifiedby As Integer?,ByVal lastmodifiedon As DateTime?,ByVal amount As Decimal?)
            ' Each argument is written to its backing field directly rather than through the
            ' Overridable property, so a setter overridden in a derived class does not run during
            ' construction.
            Me._ChequeBookId = chequebookid
            Me._AccountTypeId = accounttypeid
            Me._AccountId = accountid
            Me._EmployeeId = employeeid
            Me._ChequeBookNumber = chequebooknumber
            Me._NumberOfLeaves = numberofleaves
            Me._StartingNumber = startingnumber
            Me._IssueDate = issuedate
            Me._EnteredBy = enteredby
            Me._PassedBy = passedby
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._Amount = amount
      End Sub

#End Region

#Region "Properties"

    Private _ChequeBookId As Integer?
    ''' <summary>
    ''' Every property is Overridable, so a derived class can replace any getter or setter; the base
    ''' versions only store and return the field.
    ''' </summary>
    Public Overridable Property ChequeBookId() As Integer?
        Get
            Return Me._ChequeBookId
        End Get
        Set(ByVal value As Integer?)
            Me._ChequeBookId = value
        End Set
    End Property
    
    Private _AccountTypeId As Integer?
    Public Overridable Property AccountTypeId() As Integer?
        Get
            Return Me._AccountTypeId
        End Get
        Set(ByVal value As Integer?)
            Me._AccountTypeId = value
        End Set
    End Property
    
    Private _AccountId As Integer?
    Public Overridable Property AccountId() As Integer?
        Get
            Return Me._AccountId
        End Get
        Set(ByVal value As Integer?)
            Me._AccountId = value
        End Set
    End Property
    
    Private _EmployeeId As Integer?
    Public Overridable Property EmployeeId() As Integer?
        Get
            Return Me._EmployeeId
        End Get
        Set(ByVal value As Integer?)
            Me._EmployeeId = value
        End Set
    End Property
    
    Private _ChequeBookNumber As Integer?
    Public Overridable Property ChequeBookNumber() As Integer?
        Get
            Return Me._ChequeBookNumber
        End Get
        Set(ByVal value As Integer?)
            Me._ChequeBookNumber = value
        End Set
    End Property
    
    Private _NumberOfLeaves As Integer?
    ''' <summary>
    ''' NumberOfLeaves and StartingNumber are stored independently; nothing here checks that either
    ''' is positive or keeps them consistent with each other or with ChequeBookNumber.
    ''' </summary>
    Public Overridable Property NumberOfLeaves() As Integer?
        Get
            Return Me._NumberOfLeaves
        End Get
        Set(ByVal value As Integer?)
            Me._NumberOfLeaves = value
        End Set
    End Property
    
    Private _StartingNumber As Integer?
    Public Overridable Property StartingNumber() As Integer?
        Get
            Return Me._StartingNumber
        End Get
        Set(ByVal value As Integer?)
            Me._StartingNumber = value
        End Set
    End Property
    
    Private _IssueDate As DateTime?
    ''' <summary>
    ''' IssueDate is kept exactly as given, including its DateTime.Kind; no time-zone conversion or
    ''' truncation to a date happens here.
    ''' </summary>
    Public Overridable Property IssueDate() As DateTime?
        Get
            Return Me._IssueDate
        End Get
        Set(ByVal value As DateTime?)
            Me._IssueDate = value
        End Set
    End Property
    
    Private _EnteredBy As Integer?
    Public Overridable Property EnteredBy() As Integer?
        Get
            Return Me._EnteredBy
        End Get
        Set(ByVal value As Integer?)
            Me._EnteredBy = value
        End Set
    End Property
    
    Private _PassedBy As Integer?
    Public Overridable Property PassedBy() As Integer?
        Get
            Return Me._PassedBy
        End Get
        Set(ByVal value As Integer?)
            Me._PassedBy = value
        End Set
    End Property
    
    Private _CreatedBy As Integer?
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Integer?)
            Me._CreatedBy = value
        End Set
    End Property
    
    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are not filled in automatically;
    ''' they stay Nothing unless the constructor or a caller supplies them.
    ''' </summary>
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._CreatedOn = value
        End Set
    End Property
    
    Private _LastModifiedBy As Integer?
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            Me._LastModifiedBy = value
        End Set
    End Property
    
    Private _LastModifiedOn As DateTime?
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            Me._LastModifiedOn = value
        End Set
    End Property
    
    Private _Amount As Decimal?
    ''' <summary>
    ''' Amount is Decimal? so an unset value can be told apart from zero; in VB any arithmetic with
    ''' a Nothing operand gives Nothing, so Amount + 5 with Amount unset yields Nothing rather than
    ''' 5.
    ''' </summary>
    Public Overridable Property Amount() As Decimal?
        Get
            Return Me._Amount
        End Get
        Set(ByVal value As Decimal?)
            Me._Amount = value
        End Set
    End Property
    
#End Region

End Class
End Namespace
