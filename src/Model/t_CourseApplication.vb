Imports System
Imports Microsoft.VisualBasic
Imports TELDEVIA.AD.DataAccessComponent
Namespace Model
''' <summary>
''' Represent the model class for the object: "t_CourseApplication". 
''' </summary>
''' <remarks>
''' </remarks>
Public Class t_CourseApplication
    Inherits AdEntity
#Region "Field Declaration"
    ''' <summary>
    ''' Every value field is Nullable, so Nothing stays distinct from zero, False or
    ''' DateTime.MinValue. A new instance holds Nothing in all twelve fields until they are set.
    ''' </summary>
    Private _CourseApplicationId As Nullable(Of Integer)
    Private _EmployeeId As Nullable(Of Integer)
    Private _CourseId As Nullable(Of Integer)
    Private _ApplicationDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Strings are stored exactly as given, so Nothing, empty and whitespace all survive unchanged.
    ''' No trimming or length check happens here.
    ''' </summary>
    Private _Reason As String
    ''' <summary>
    ''' This flag has three states: Nothing, False and True. Callers must test HasValue before
    ''' reading Value, or Value throws on Nothing.
    ''' </summary>
    Private _IsApproved As Nullable(Of Boolean)
    Private _Remarks As String
    ''' <summary>
    ''' This flag is kept apart from _IsApproved, and nothing in this class ties the two together.
    ''' Any combination, such as approved but not considered, is accepted.
    ''' </summary>
    Private _IsConsidered As Nullable(Of Boolean)
    ''' <summary>
    ''' The audit fields are plain settable values that this class never fills itself. Callers must
    ''' set the creator, modifier and both timestamps.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constuctors"
    ''' <summary>
    ''' Intilalize the class.
    ''' </summary>
    Public Sub New()
        ' No field is assigned here, so every property reads Nothing until set.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Intilalize the class with a valid parameters.
    ''' </summary>
    Public Sub New( _
     ByVal courseapplicationid As Nullable(Of Integer), _
     ByVal employeeid As Nullable(Of Integer), _
     ByVal courseid As Nullable(Of Integer), _
     ByVal applicationdate As Nullable(Of DateTime), _
     ByVal reason As String, _
     ByVal isapproved As Nullable(Of Boolean), _
     ByVal remarks As String, _
     ByVal isconsidered As Nullable(Of Boolean), _
     ByVal createdby As Nullable(Of Integer), _
     ByVal createdon As Nullable(Of DateTime), _
     ByVal lastmodifiedby As Nullable(Of Integer), _
     ByVal lastmodifiedon As Nullable(Of DateTime))
        ' Arguments are copied in declaration order without validation, and Nothing is accepted
        ' for any of them. The base parameterless constructor still runs first, implicitly.
        _CourseApplicationId = courseapplicationid
        _EmployeeId = employeeid
        _CourseId = courseid
        _ApplicationDate = applicationdate
        _Reason = reason
        _IsApproved = isapproved
        _Remarks = remarks
        _IsConsidered = isconsidered
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' This property is mapped to the database column: "CourseApplicationId". 
    ''' </summary>
    Public Overridable Property CourseApplicationId As Nullable(Of Integer)
        Get
            Return _CourseApplicationId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Setting Nothing is allowed, because the class enforces no rule that an id be
            ' present.
            _CourseApplicationId = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "EmployeeId". 
    ''' </summary>
    Public Overridable Property EmployeeId As Nullable(Of Integer)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EmployeeId = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "CourseId". 
    ''' </summary>
    Public Overridable Property CourseId As Nullable(Of Integer)
        Get
            Return _CourseId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CourseId = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "ApplicationDate". 
    ''' </summary>
    Public Overridable Property ApplicationDate As Nullable(Of DateTime)
        Get
            Return _ApplicationDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ApplicationDate = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "Reason". 
    ''' </summary>
    Public Overridable Property Reason As String
        Get
            Return _Reason
        End Get
        Set(ByVal value As String)
            _Reason = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "IsApproved". 
    ''' </summary>
    Public Overridable Property IsApproved As Nullable(Of Boolean)
        Get
            Return _IsApproved
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsApproved = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "Remarks". 
    ''' </summary>
    Public Overridable Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "IsConsidered". 
    ''' </summary>
    Public Overridable Property IsConsidered As Nullable(Of Boolean)
        Get
            Return _IsConsidered
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsConsidered = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "CreatedBy". 
    ''' </summary>
    Public Overridable Property CreatedBy As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "CreatedOn". 
    ''' </summary>
    Public Overridable Property CreatedOn As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "LastModifiedBy". 
    ''' </summary>
    Public Overridable Property LastModifiedBy As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This property is mapped to the database column: "LastModifiedOn". 
    ''' </summary>
    Public Overridable Property LastModifiedOn As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
