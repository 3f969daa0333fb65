' Holds one applicant record as a set of nullable fields, each exposed through an Overridable
' property whose getter and setter store and return the value without checking or converting it.
' An instance is either created empty and filled property by property, or built in one call
' through the positional constructor, which takes every value in declaration order. The class
' inherits AdEntity from the imported data-access library and adds only storage of its own.
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' Value-typed members use Int32? and DateTime?, so an unset value stays Nothing and can be told
''' apart from 0 or DateTime.MinValue. Reference-typed members, meaning the strings and the image
''' bytes, are Nothing until assigned.
''' </summary>
Public Class p_Applicant
    Inherits AdEntity

#Region "Primitive Properties"

    ''' <summary>
    ''' Stays Nothing after the parameterless constructor, so code that reads it must check HasValue
    ''' before using .Value.
    ''' </summary>
    Public Overridable Property ApplicantId() As System.Int32?
        Get
            Return _ApplicantId
        End Get
        Set(ByVal value As System.Int32?)
            _ApplicantId = value
        End Set
    End Property
    Private _ApplicantId As System.Int32?

    Public Overridable Property OrgElementId() As System.Int32?
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Int32?)
            _OrgElementId = value
        End Set
    End Property
    Private _OrgElementId As System.Int32?

    Public Overridable Property TargetMarketId() As System.Int32?
        Get
            Return _TargetMarketId
        End Get
        Set(ByVal value As System.Int32?)
            _TargetMarketId = value
        End Set
    End Property
    Private _TargetMarketId As System.Int32?

    Public Overridable Property FName() As System.String
        Get
            Return _FName
        End Get
        Set(ByVal value As System.String)
            _FName = value
        End Set
    End Property
    Private _FName As System.String

    Public Overridable Property MName() As System.String
        Get
            Return _MName
        End Get
        Set(ByVal value As System.String)
            _MName = value
        End Set
    End Property
    Private _MName As System.String

    Public Overridable Property LName() As System.String
        Get
            Return _LName
        End Get
        Set(ByVal value As System.String)
            _LName = value
        End Set
    End Property
    Private _LName As System.String

    ''' <summary>
    ''' Kept as a raw integer code with no mapping or range check, so any Int32 or Nothing is
    ''' accepted. MaritalStatus and Status behave the same way.
    ''' </summary>
    Public Overridable Property Gender() As System.Int32?
        Get
            Return _Gender
        End Get
        Set(ByVal value As System.Int32?)
            _Gender = value
        End Set
    End Property
    Private _Gender As System.Int32?

    ''' <summary>
    ''' Kept as a full DateTime? with no range or age validation, and any time-of-day part is kept
    ''' as given.
    ''' </summary>
    Public Overridable Property DOB() As System.DateTime?
        Get
            Return _DOB
        End Get
        Set(ByVal value As System.DateTime?)
            _DOB = value
        End Set
    End Property
    Private _DOB As System.DateTime?

    Public Overridable Property MaritalStatus() As System.Int32?
        Get
            Return _MaritalStatus
        End Get
        Set(ByVal value As System.Int32?)
            _MaritalStatus = value
        End Set
    End Property
    Private _MaritalStatus As System.Int32?

    Public Overridable Property Childrens() As System.Int32?
        Get
            Return _Childrens
        End Get
        Set(ByVal value As System.Int32?)
            _Childrens = value
        End Set
    End Property
    Private _Childrens As System.Int32?

    Public Overridable Property Occupation() As System.String
        Get
            Return _Occupation
        End Get
        Set(ByVal value As System.String)
            _Occupation = value
        End Set
    End Property
    Private _Occupation As System.String

    Public Overridable Property DrivingLic() As System.String
        Get
            Return _DrivingLic
        End Get
        Set(ByVal value As System.String)
            _DrivingLic = value
        End Set
    End Property
    Private _DrivingLic As System.String

    Public Overridable Property PassportNo() As System.String
        Get
            Return _PassportNo
        End Get
        Set(ByVal value As System.String)
            _PassportNo = value
        End Set
    End Property
    Private _PassportNo As System.String

    Public Overridable Property Education() As System.String
        Get
            Return _Education
        End Get
        Set(ByVal value As System.String)
            _Education = value
        End Set
    End Property
    Private _Education As System.String

    Public Overridable Property WorkExp() As System.String
        Get
            Return _WorkExp
        End Get
        Set(ByVal value As System.String)
            _WorkExp = value
        End Set
    End Property
    Private _WorkExp As System.String

    Public Overridable Property RegNo() As System.String
        Get
            Return _RegNo
        End Get
        Set(ByVal value As System.String)
            _RegNo = value
        End Set
    End Property
    Private _RegNo As System.String

    Public Overridable Property RegDate() As System.DateTime?
        Get
            Return _RegDate
        End Get
        Set(ByVal value As System.DateTime?)
            _RegDate = value
        End Set
    End Property
    Private _RegDate As System.DateTime?

    Public Overridable Property Remarks() As System.String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As System.String)
            _Remarks = value
        End Set
    End Property
    Private _Remarks As System.String

    ''' <summary>
    ''' The getter returns the same array instance that was stored, so changing bytes through the
    ''' returned reference also changes this object's data. A caller that needs an independent copy
    ''' must clone it.
    ''' </summary>
    Public Overridable Property ApplicantImage() As Byte()
        Get
            Return _ApplicantImage
        End Get
        Set(ByVal value As Byte())
            _ApplicantImage = value
        End Set
    End Property
    Private _ApplicantImage As Byte()

    Public Overridable Property Status() As System.Int32?
        Get
            Return _Status
        End Get
        Set(ByVal value As System.Int32?)
            _Status = value
        End Set
    End Property
    Private _Status As System.Int32?

    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are ordinary settable properties.
    ''' Nothing in this class fills them in, so whoever prepares the record has to assign them.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Int32?)
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As System.Int32?

    Public Overridable Property CreatedOn() As System.DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.DateTime?)
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As System.DateTime?

    Public Overridable Property LastModifiedBy() As System.Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Int32?)
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As System.Int32?

    Public Overridable Property LastModifiedOn() As System.DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.DateTime?)
            _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As System.DateTime?

    Public Overridable Property ClientId() As System.Int32?
        Get
            Return _ClientId
        End Get
        Set(ByVal value As System.Int32?)
            _ClientId = value
        End Set
    End Property
    Private _ClientId As System.Int32?


#End Region

    ''' <summary>
    ''' Leaves every field at Nothing, for callers that populate the object through the property
    ''' setters.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parameters are positional and follow the field order exactly, so adding, removing or
    ''' reordering a field means changing this signature and every call site together. Visual Basic
    ''' names are case-insensitive, so inside this constructor each parameter hides the property of
    ''' the same name. That is why the private fields are assigned directly.
    ''' </summary>
    Public Sub New(ByVal applicantid As System.Int32?, ByVal orgelementid As System.Int32?, ByVal targetmarketid As System.Int32?, ByVal fname As System.String, ByVal mname As System.String, ByVal lname As System.String, ByVal gender As System.Int32?, ByVal dob As System.DateTime?, ByVal maritalstatus As System.Int32?, ByVal childrens As System.Int32?, ByVal occupation As System.String, ByVal drivinglic As System.String, ByVal passportno As System.String, ByVal education As System.String, ByVal workexp As System.String, ByVal regno As System.String, ByVal regdate As System.DateTime?, ByVal remarks As System.String, ByVal applicantimage() As Byte, ByVal status As System.Int32?, ByVal createdby As System.Int32?, ByVal createdon As System.DateTime?, ByVal lastmodifiedby As System.Int32?, ByVal lastmodifiedon As System.DateTime?, ByVal clientid As System.Int32?)
        _ApplicantId = applicantid
        _OrgElementId = orgelementid
        _TargetMarketId = targetmarketid
        _FName = fname
        _MName = mname
        _LName = lname
        _Gender = gender
        _DOB = dob
        _MaritalStatus = maritalstatus
        _Childrens = childrens
        _Occupation = occupation
        _DrivingLic = drivinglic
        _PassportNo = passportno
        _Education = education
        _WorkExp = workexp
        _RegNo = regno
        _RegDate = regdate
        _Remarks = remarks
        ' Stores the caller's array reference, not a copy of the bytes.
        _ApplicantImage = applicantimage
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _ClientId = clientid
    End Sub

End Class
End Namespace
