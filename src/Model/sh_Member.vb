' Holds one member record as a plain mutable object with 34 private backing fields, each exposed
' through an Overridable property whose getter returns the field and whose setter stores the value
' unchanged. Values come in either through the parameterless constructor followed by property
' sets, or through the full constructor, which assigns every field by position. No member checks,
' converts or relates values to each other, so any combination is a valid state, including Nothing
' in every field. Numeric and date fields are Nullable, so an absent value stays distinct from 0
' or DateTime.MinValue.
Namespace Model
''' <summary>
''' Because the class is not sealed and every property is Overridable, a subclass can replace any
''' getter or setter. Code that reads the fields directly inside this class would then bypass such
''' overrides, but the shown members only touch fields in the constructor and in their own property.
''' </summary>
Public Class sh_Member
    ''' <summary>
    ''' Integer-valued fields are Nullable(Of Integer), so an unset value reads back with HasValue
    ''' False rather than 0. Callers that use .Value without checking HasValue will throw
    ''' InvalidOperationException when the field was never assigned.
    ''' </summary>
    Private _MemberId As Nullable(Of Integer)
    Private _MemberNo As Nullable(Of Integer)
    Private _RegistrationNo As Nullable(Of Integer)
    ''' <summary>
    ''' String fields default to Nothing, not to an empty string, until something assigns them. Code
    ''' that calls string methods such as Trim or Length on them must handle Nothing first.
    ''' </summary>
    Private _SocietyName As String
    Private _FirstName As String
    Private _MiddleName As String
    Private _LastName As String
    Private _Address1 As String
    Private _Address2 As String
    Private _Address3 As String
    Private _City As String
    Private _PhoneNo As String
    Private _PinNo As String
    Private _FaxNo As String
    ''' <summary>
    ''' Gender is stored as a numeric code rather than text. The class defines no mapping for the
    ''' numbers and accepts any Integer or Nothing.
    ''' </summary>
    Private _Gender As Nullable(Of Integer)
    Private _BloodGroup As String
    Private _Religion As String
    Private _Email As String
    ''' <summary>
    ''' Date fields keep whatever DateTime is assigned, including its Kind and time-of-day part.
    ''' Nothing here normalizes time zones or strips the time, so equality comparisons between two
    ''' instances depend on the exact values supplied.
    ''' </summary>
    Private _BirthDate As Nullable(Of DateTime)
    Private _ResolNo As Nullable(Of Integer)
    Private _ResolDate As Nullable(Of DateTime)
    Private _ApplicationDate As Nullable(Of DateTime)
    Private _RegistrationDate As Nullable(Of DateTime)
    Private _MembershipDate As Nullable(Of DateTime)
    Private _MemberType As Nullable(Of Integer)
    Private _CategoryId As Nullable(Of Integer)
    Private _CasteId As Nullable(Of Integer)
    Private _Occupation As Nullable(Of Integer)
    Private _Branch As Nullable(Of Integer)
    ''' <summary>
    ''' The trailing underscore keeps this field distinct from the escaped property name [Class]
    ''' below. Class itself is a reserved word in Visual Basic.
    ''' </summary>
    Private _Class As Nullable(Of Integer)
    Private _UserId As Nullable(Of Integer)
    Private _EnteredBy As Nullable(Of Integer)
    Private _PassedBy As Nullable(Of Integer)
    Private _Status As Nullable(Of Integer)

    ''' <summary>
    ''' Leaves all 34 fields at their defaults: Nothing for strings and HasValue False for every
    ''' Nullable. An instance built this way is expected to be filled in afterwards through the
    ''' setters.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Parameters are positional and many neighbours share a type, for example the runs of
    ''' Nullable(Of Integer) and of String. Swapping two arguments of the same type still compiles
    ''' and silently stores values in the wrong fields, so callers must follow this exact order.
    ''' [class] is bracketed because Class is a keyword.
    ''' </summary>
    Public Sub New(ByVal memberid As Nullable(Of Integer), ByVal memberno As Nullable(Of Integer), ByVal registrationno As Nullable(Of Integer), ByVal societyname As String, ByVal firstname As String, ByVal middlename As String, ByVal lastname As String, ByVal address1 As String, ByVal address2 As String, ByVal address3 As String, ByVal city As String, ByVal phoneno As String, ByVal pinno As String, ByVal faxno As String, ByVal gender As Nullable(Of Integer), ByVal bloodgroup As String, ByVal religion As String, ByVal email As String, ByVal birthdate As Nullable(Of DateTime), ByVal resolno As Nullable(Of Integer), ByVal resoldate As Nullable(Of DateTime), ByVal applicationdate As Nullable(Of DateTime), ByVal registrationdate As Nullable(Of DateTime), ByVal membershipdate As Nullable(Of DateTime), ByVal membertype As Nullable(Of Integer), ByVal categoryid As Nullable(Of Integer), ByVal casteid As Nullable(Of Integer), ByVal occupation As Nullable(Of Integer), ByVal branch As Nullable(Of Integer), ByVal [class] As Nullable(Of Integer), ByVal userid As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal status As Nullable(Of Integer))
        ' Each assignment copies the argument straight into its backing field with no validation.
        ' Passing Nothing for a Nullable parameter leaves that field without a value, just as the
        ' parameterless constructor would.
        _MemberId = memberid
        _MemberNo = memberno
        _RegistrationNo = registrationno
        _SocietyName = societyname
        _FirstName = firstname
        _MiddleName = middlename
        _LastName = lastname
        _Address1 = address1
        _Address2 = address2
        _Address3 = address3
        _City = city
        _PhoneNo = phoneno
        _PinNo = pinno
        _FaxNo = faxno
        _Gender = gender
        _BloodGroup = bloodgroup
        _Religion = religion
        _Email = email
        _BirthDate = birthdate
        _ResolNo = resolno
        _ResolDate = resoldate
        _ApplicationDate = applicationdate
        _RegistrationDate = registrationdate
        _MembershipDate = membershipdate
        _MemberType = membertype
        _CategoryId = categoryid
        _CasteId = casteid
        _Occupation = occupation
        _Branch = branch
        ' The escaped parameter [class] is stored in _Class. Inside this constructor the brackets
        ' are required to refer to the parameter.
        _Class = [class]
        _UserId = userid
        _EnteredBy = enteredby
        _PassedBy = passedby
        ' Once the assignments finish, every field reflects its argument. No derived state exists,
        ' so no later initialisation call is needed before the properties are read.
        _Status = status
    End Sub

    ''' <summary>
    ''' Each property follows the same pattern: Get returns the backing field and Set overwrites it.
    ''' Reading right after writing therefore returns the written value unless a subclass overrides
    ''' the property.
    ''' </summary>
    Public Overridable Property MemberId() As Nullable(Of Integer)
        Get
            Return _MemberId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Assigning Nothing clears the value, so a later Get returns a Nullable whose HasValue
            ' is False.
            _MemberId = value
        End Set
    End Property
    Public Overridable Property MemberNo() As Nullable(Of Integer)
        Get
            Return _MemberNo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _MemberNo = value
        End Set
    End Property
    Public Overridable Property RegistrationNo() As Nullable(Of Integer)
        Get
            Return _RegistrationNo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _RegistrationNo = value
        End Set
    End Property
    ''' <summary>
    ''' String setters store the given reference as is. Because .NET strings are immutable, later
    ''' changes to the caller's variable cannot alter the stored text.
    ''' </summary>
    Public Overridable Property SocietyName() As String
        Get
            Return _SocietyName
        End Get
        Set(ByVal value As String)
            _SocietyName = value
        End Set
    End Property
    Public Overridable Property FirstName() As String
        Get
            Return _FirstName
        End Get
        Set(ByVal value As String)
            _FirstName = value
        End Set
    End Property
    Public Overridable Property MiddleName() As String
        Get
            Return _MiddleName
        End Get
        Set(ByVal value As String)
            _MiddleName = value
        End Set
    End Property
    Public Overridable Property LastName() As String
        Get
            Return _LastName
        End Get
        Set(ByVal value As String)
            _LastName = value
        End Set
    End Property
    Public Overridable Property Address1() As String
        Get
            Return _Address1
        End Get
        Set(ByVal value As String)
            _Address1 = value
        End Set
    End Property
    Public Overridable Property Address2() As String
        Get
            Return _Address2
        End Get
        Set(ByVal value As String)
            _Address2 = value
        End Set
    End Property
    Public Overridable Property Address3() As String
        Get
            Return _Address3
        End Get
        Set(ByVal value As String)
            _Address3 = value
        End Set
    End Property
    Public Overridable Property City() As String
        Get
            Return _City
        End Get
        Set(ByVal value As String)
            _City = value
        End Set
    End Property
    Public Overridable Property PhoneNo() As String
        Get
            Return _PhoneNo
        End Get
        Set(ByVal value As String)
            _PhoneNo = value
        End Set
    End Property
    Public Overridable Property PinNo() As String
        Get
            Return _PinNo
        End Get
        Set(ByVal value As String)
            _PinNo = value
        End Set
    End Property
    Public Overridable Property FaxNo() As String
        Get
            Return _FaxNo
        End Get
        Set(ByVal value As String)
            _FaxNo = value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer, including negative numbers, is accepted here. Range checks on the code have to
    ''' happen in calling code.
    ''' </summary>
    Public Overridable Property Gender() As Nullable(Of Integer)
        Get
            Return _Gender
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Gender = value
        End Set
    End Property
    Public Overridable Property BloodGroup() As String
        Get
            Return _BloodGroup
        End Get
        Set(ByVal value As String)
            _BloodGroup = value
        End Set
    End Property
    Public Overridable Property Religion() As String
        Get
            Return _Religion
        End Get
        Set(ByVal value As String)
            _Religion = value
        End Set
    End Property
    Public Overridable Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing prevents this date from being later than other dates in the record or from lying in
    ''' the future. Ordering rules between the date properties are not enforced by this class.
    ''' </summary>
    Public Overridable Property BirthDate() As Nullable(Of DateTime)
        Get
            Return _BirthDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _BirthDate = value
        End Set
    End Property
    Public Overridable Property ResolNo() As Nullable(Of Integer)
        Get
            Return _ResolNo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ResolNo = value
        End Set
    End Property
    ''' <summary>
    ''' This date and ResolNo above are stored independently, so one can be set while the other
    ''' stays Nothing.
    ''' </summary>
    Public Overridable Property ResolDate() As Nullable(Of DateTime)
        Get
            Return _ResolDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ResolDate = value
        End Set
    End Property
    Public Overridable Property ApplicationDate() As Nullable(Of DateTime)
        Get
            Return _ApplicationDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ApplicationDate = value
        End Set
    End Property
    Public Overridable Property RegistrationDate() As Nullable(Of DateTime)
        Get
            Return _RegistrationDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _RegistrationDate = value
        End Set
    End Property
    Public Overridable Property MembershipDate() As Nullable(Of DateTime)
        Get
            Return _MembershipDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _MembershipDate = value
        End Set
    End Property
    ''' <summary>
    ''' Like the other Integer codes from here to Status, this stores a bare number. The class does
    ''' not check it against any lookup table.
    ''' </summary>
    Public Overridable Property MemberType() As Nullable(Of Integer)
        Get
            Return _MemberType
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _MemberType = value
        End Set
    End Property
    Public Overridable Property CategoryId() As Nullable(Of Integer)
        Get
            Return _CategoryId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CategoryId = value
        End Set
    End Property
    Public Overridable Property CasteId() As Nullable(Of Integer)
        Get
            Return _CasteId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CasteId = value
        End Set
    End Property
    Public Overridable Property Occupation() As Nullable(Of Integer)
        Get
            Return _Occupation
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Occupation = value
        End Set
    End Property
    Public Overridable Property Branch() As Nullable(Of Integer)
        Get
            Return _Branch
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Branch = value
        End Set
    End Property
    ''' <summary>
    ''' The property name is bracketed because Class is reserved. Callers in Visual Basic can still
    ''' write instance.Class without brackets after the dot.
    ''' </summary>
    Public Overridable Property [Class]() As Nullable(Of Integer)
        Get
            Return _Class
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Class = value
        End Set
    End Property
    Public Overridable Property UserId() As Nullable(Of Integer)
        Get
            Return _UserId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _UserId = value
        End Set
    End Property
    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EnteredBy = value
        End Set
    End Property
    Public Overridable Property PassedBy() As Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _PassedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Status is an unconstrained Nullable(Of Integer). The meaning of each value lives outside
    ''' this class.
    ''' </summary>
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            Return _Status
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' The final setter, like all the others, raises no change notification. Code that
            ' needs to react to updates must track them itself.
            _Status = value
        End Set
    End Property
End Class
End Namespace
