' Holds one user record as nullable numbers, dates and flags, plus a login name and a byte-array
' password, and does nothing beyond storing and returning them. Values get in either through the
' seventeen-argument constructor, which copies each argument into its backing field, or through
' the property setters after the empty constructor. Both routes write the same private fields, so
' they leave the same state. No member validates, converts or cross-checks a value, so any rule
' about these fields has to be kept by the callers.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter, but the full
''' constructor writes the backing fields directly and never calls an overridden setter.
''' </summary>
Public Class a_User
    Inherits AdEntity

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at its default: Nothing for the string and the array, and HasValue False
    ''' on each Nullable, until a setter assigns a value.
    ''' </summary>
    Public Sub New()
        
    End Sub

    ''' <summary>
    ''' Arguments are matched by position, and several share a type: seven are Nullable(Of Integer),
    ''' four Nullable(Of DateTime), two Nullable(Of Boolean) and two Nullable(Of Decimal). Swapping
    ''' two arguments of the same type still compiles and puts each value in the wrong field.
    ''' </summary>
    Public Sub New(ByVal userid As System.Nullable(Of Decimal), ByVal loginname As String, ByVal password As Byte(), ByVal orgelementid As System.Nullable(Of Integer), ByVal orgelementdepartmentid As System.Nullable(Of Integer), ByVal employeeid As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal level As System.Nullable(Of Integer), ByVal validfrom As System.Nullable(Of DateTime), ByVal validto As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal ispasswhiletransaction As System.Nullable(Of Boolean), ByVal isselfauthorisationallowed As System.Nullable(Of Boolean), ByVal ccodlimit As System.Nullable(Of Decimal))
            _UserId = userid
            _LoginName = loginname
            ' Only the array reference is stored, so if the caller later changes elements of the
            ' same array, Password shows those changes.
            _Password = password
            _OrgElementId = orgelementid
            _OrgElementDepartmentId = orgelementdepartmentid
            _EmployeeId = employeeid
            _Status = status
            _Level = level
            ' ValidFrom and ValidTo are stored as given, with no check that one comes before the
            ' other, and either may be Nothing.
            _ValidFrom = validfrom
            _ValidTo = validto
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
            _IsPassWhileTransaction = ispasswhiletransaction
            _IsSelfAuthorisationAllowed = isselfauthorisationallowed
            _CCODLimit = ccodlimit
		End Sub

#End Region

#Region "Public Properties"

    Private _UserId As System.Nullable(Of Decimal)
    Public Overridable Property [UserId]() As System.Nullable(Of Decimal)
        Get
            ' Copying into a local before returning gives the same result as returning the field,
            ' because Nullable(Of Decimal) is a value type and the copy holds the same value.
            Dim temValue As System.Nullable(Of Decimal)
            temValue = _UserId

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Decimal))
            _UserId = value
        End Set
	End Property

    Private _LoginName As String
    Public Overridable Property [LoginName]() As String
        Get
            Dim temValue As String
            temValue = _LoginName

            Return temValue
        End Get

        Set(ByVal value As String)
            _LoginName = value
        End Set
	End Property

    ''' <summary>
    ''' Holds the array by reference, so the object shares it with whoever set it or read it.
    ''' </summary>
    Private _Password As Byte()
    Public Overridable Property [Password]() As Byte()
        Get
            ' The getter returns the stored array itself, not a copy, so a caller that writes into
            ' the returned bytes changes this object's Password.
            Dim temValue As Byte()
            temValue = _Password

            Return temValue
        End Get

        Set(ByVal value As Byte())
            _Password = value
        End Set
	End Property

    Private _OrgElementId As System.Nullable(Of Integer)
    Public Overridable Property [OrgElementId]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _OrgElementId

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _OrgElementId = value
        End Set
	End Property

    Private _OrgElementDepartmentId As System.Nullable(Of Integer)
    Public Overridable Property [OrgElementDepartmentId]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _OrgElementDepartmentId

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _OrgElementDepartmentId = value
        End Set
	End Property

    Private _EmployeeId As System.Nullable(Of Integer)
    Public Overridable Property [EmployeeId]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _EmployeeId

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _EmployeeId = value
        End Set
	End Property

    ''' <summary>
    ''' Accepts any Integer or Nothing, with no range or allowed set enforced here.
    ''' </summary>
    Private _Status As System.Nullable(Of Integer)
    Public Overridable Property [Status]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _Status

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _Status = value
        End Set
	End Property

    ''' <summary>
    ''' Like Status, any Integer or Nothing is accepted without a range check.
    ''' </summary>
    Private _Level As System.Nullable(Of Integer)
    Public Overridable Property [Level]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _Level

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _Level = value
        End Set
	End Property

    Private _ValidFrom As System.Nullable(Of DateTime)
    Public Overridable Property [ValidFrom]() As System.Nullable(Of DateTime)
        Get
            Dim temValue As System.Nullable(Of DateTime)
            temValue = _ValidFrom

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of DateTime))
            _ValidFrom = value
        End Set
	End Property

    Private _ValidTo As System.Nullable(Of DateTime)
    Public Overridable Property [ValidTo]() As System.Nullable(Of DateTime)
        Get
            Dim temValue As System.Nullable(Of DateTime)
            temValue = _ValidTo

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of DateTime))
            _ValidTo = value
        End Set
	End Property

    ''' <summary>
    ''' CreatedBy and CreatedOn are plain settable values; nothing here fills them in automatically
    ''' or stops them from being overwritten later.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    Public Overridable Property [CreatedBy]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _CreatedBy

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
	End Property

    Private _CreatedOn As System.Nullable(Of DateTime)
    Public Overridable Property [CreatedOn]() As System.Nullable(Of DateTime)
        Get
            Dim temValue As System.Nullable(Of DateTime)
            temValue = _CreatedOn

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
	End Property

    Private _LastModifyBy As System.Nullable(Of Integer)
    Public Overridable Property [LastModifyBy]() As System.Nullable(Of Integer)
        Get
            Dim temValue As System.Nullable(Of Integer)
            temValue = _LastModifyBy

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifyBy = value
        End Set
	End Property

    ''' <summary>
    ''' LastModifiedOn is not updated when other properties change; it holds only what a caller
    ''' assigns.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Public Overridable Property [LastModifiedOn]() As System.Nullable(Of DateTime)
        Get
            Dim temValue As System.Nullable(Of DateTime)
            temValue = _LastModifiedOn

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
	End Property

    ''' <summary>
    ''' Three states are possible: Nothing, True or False. Code that tests it must decide how to
    ''' treat Nothing, since HasValue is False until something assigns it.
    ''' </summary>
    Private _IsPassWhileTransaction As System.Nullable(Of Boolean)
    Public Overridable Property [IsPassWhileTransaction]() As System.Nullable(Of Boolean)
        Get
            Dim temValue As System.Nullable(Of Boolean)
            temValue = _IsPassWhileTransaction

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Boolean))
            _IsPassWhileTransaction = value
        End Set
	End Property

    ''' <summary>
    ''' Like IsPassWhileTransaction, this flag can be Nothing as well as True or False, so code that
    ''' needs a Boolean must handle the missing case.
    ''' </summary>
    Private _IsSelfAuthorisationAllowed As System.Nullable(Of Boolean)
    Public Overridable Property [IsSelfAuthorisationAllowed]() As System.Nullable(Of Boolean)
        Get
            Dim temValue As System.Nullable(Of Boolean)
            temValue = _IsSelfAuthorisationAllowed

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Boolean))
            _IsSelfAuthorisationAllowed = value
        End Set
	End Property

    ''' <summary>
    ''' Nothing is kept distinct from zero, so code that reads this value can tell an unset value
    ''' from an explicit 0.
    ''' </summary>
    Private _CCODLimit As System.Nullable(Of Decimal)
    Public Overridable Property [CCODLimit]() As System.Nullable(Of Decimal)
        Get
            Dim temValue As System.Nullable(Of Decimal)
            temValue = _CCODLimit

            Return temValue
        End Get

        Set(ByVal value As System.Nullable(Of Decimal))
            ' The value is stored exactly as given, with no rounding or scale change, so a setting
            ' of 1.50 keeps its two decimal places.
            _CCODLimit = value
        End Set
	End Property


#End Region

End Class
End Namespace
