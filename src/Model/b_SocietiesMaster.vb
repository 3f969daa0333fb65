' Holds one society record: its identifier, name, registration number and date, type, size, member
' count, three address lines, contact number, status and four audit fields. An instance can be
' built empty and filled through the property setters, or filled in one step by the
' sixteen-argument constructor. Each property reads and writes only its own private field, with no
' checks or conversions, and every property is Overridable so a subclass can change how a value is
' read or stored. The numeric and date fields are Nullable, so an unset value stays Nothing rather
' than becoming zero or a default date.
Namespace Model
Public Class b_SocietiesMaster
    ''' <summary>
    ''' Every backing field starts as Nothing and changes only through the constructor or its
    ''' matching property setter.
    ''' </summary>
    Private _SocietyId As System.Nullable(Of Integer)

    Private _SocietyName As String

    Private _RegistrationNo As String

    Private _RegistrationDate As System.Nullable(Of Date)

    Private _SocietyType As System.Nullable(Of Integer)

    Private _Societysize As System.Nullable(Of Integer)

    Private _NoofMembers As System.Nullable(Of Integer)

    Private _Address1 As String

    Private _Address2 As String

    Private _Address3 As String

    Private _ContactNo As String

    Private _Status As System.Nullable(Of Integer)

    Private _CreatedBy As System.Nullable(Of Integer)

    Private _CreatedOn As System.Nullable(Of Date)

    Private _LastModifyBy As System.Nullable(Of Integer)

    Private _LastModifiedOn As System.Nullable(Of Date)

    ''' <summary>
    ''' Leaves every field Nothing, so reading any property before it is set returns Nothing and
    ''' never a default such as 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Arguments are taken by position, and several neighbours share a type (societytype,
    ''' societysize and noofmembers are all Nullable Integer), so swapping two of them still
    ''' compiles but stores values in the wrong fields; each argument is stored as given, Nothing
    ''' included.
    ''' </summary>
    Public Sub New(ByVal societyid As System.Nullable(Of Integer), ByVal societyname As String, ByVal registrationno As String, ByVal registrationdate As System.Nullable(Of Date), ByVal societytype As System.Nullable(Of Integer), ByVal societysize As System.Nullable(Of Integer), ByVal noofmembers As System.Nullable(Of Integer), ByVal address1 As String, ByVal address2 As String, ByVal address3 As String, ByVal contactno As String, ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))

        MyBase.New()

        _SocietyId = societyid

        _SocietyName = societyname

        _RegistrationNo = registrationno

        _RegistrationDate = registrationdate

        _SocietyType = societytype

        _Societysize = societysize

        _NoofMembers = noofmembers

        _Address1 = address1

        _Address2 = address2

        _Address3 = address3

        _ContactNo = contactno

        _Status = status

        _CreatedBy = createdby

        _CreatedOn = createdon

        _LastModifyBy = lastmodifyby

        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The setter stores any value, including Nothing, without checking whether it is unique or
    ''' positive.
    ''' </summary>
    Public Overridable Property SocietyId() As System.Nullable(Of Integer)
        Get
            Return _SocietyId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _SocietyId = value
        End Set
    End Property

    Public Overridable Property SocietyName() As String
        Get
            Return _SocietyName
        End Get
        Set(ByVal value As String)
            _SocietyName = value
        End Set
    End Property

    Public Overridable Property RegistrationNo() As String
        Get
            Return _RegistrationNo
        End Get
        Set(ByVal value As String)
            _RegistrationNo = value
        End Set
    End Property

    Public Overridable Property RegistrationDate() As System.Nullable(Of Date)
        Get
            Return _RegistrationDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _RegistrationDate = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a bare Nullable Integer; the class gives no meaning to particular values.
    ''' </summary>
    Public Overridable Property SocietyType() As System.Nullable(Of Integer)
        Get
            Return _SocietyType
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _SocietyType = value
        End Set
    End Property

    ''' <summary>
    ''' Societysize and NoofMembers are separate fields, and nothing here keeps one consistent with
    ''' the other; for example, a size of 10 with 250 members is stored unchanged.
    ''' </summary>
    Public Overridable Property Societysize() As System.Nullable(Of Integer)
        Get
            Return _Societysize
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Societysize = value
        End Set
    End Property

    Public Overridable Property NoofMembers() As System.Nullable(Of Integer)
        Get
            Return _NoofMembers
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _NoofMembers = value
        End Set
    End Property

    ''' <summary>
    ''' The address is split across Address1, Address2 and Address3, each stored independently; the
    ''' class never joins, trims or reorders them.
    ''' </summary>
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

    Public Overridable Property ContactNo() As String
        Get
            Return _ContactNo
        End Get
        Set(ByVal value As String)
            _ContactNo = value
        End Set
    End Property

    ''' <summary>
    ''' Status is stored as given; no value is treated specially here.
    ''' </summary>
    Public Overridable Property Status() As System.Nullable(Of Integer)
        Get
            Return _Status
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' The audit fields CreatedBy, CreatedOn, LastModifyBy and LastModifiedOn are never filled in
    ''' automatically, so they hold only what a caller assigns.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifyBy = value
        End Set
    End Property

    ''' <summary>
    ''' Updating other properties does not touch this value; it changes only when it is set
    ''' directly.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
