' Holds one course record as a plain data object that derives from AdEntity: twelve private
' backing fields, each exposed through an Overridable property that reads and writes it with no
' checks or side effects. Objects are filled either field by field after the empty constructor or
' all at once through the twelve-argument constructor. Every value type is wrapped in Nullable, so
' an unset number, date or flag stays distinguishable from zero, the minimum date or False.
Imports System


Namespace Model
    Public Class t_Course
        Inherits AdEntity

#Region " Private members "

        ''' <summary>
        ''' Nothing in these Nullable fields means "no value", so an unset Status reads HasValue =
        ''' False instead of 0; the String fields can likewise be Nothing.
        ''' </summary>
        Private _CourseId As System.Nullable(Of Int32)
        Private _Code As String
        Private _Name As String
        Private _ShortName As String
        Private _CourseTypeId As System.Nullable(Of Int32)
        Private _Status As System.Nullable(Of Int32)
        Private _StatusDate As System.Nullable(Of DateTime)
        Private _IsSysEntry As System.Nullable(Of Boolean)
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region


#Region " Constructors "

        ''' <summary>
        ''' Leaves every field at Nothing, so all HasValue checks return False until a property is
        ''' assigned.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are matched by position, and several neighbours share a type (for example
        ''' courseid, coursetypeid and status are all Int32?), so swapping two of them still
        ''' compiles but stores values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal courseid As System.Nullable(Of Int32), ByVal code As String, ByVal name As String, ByVal shortname As String, ByVal coursetypeid As System.Nullable(Of Int32), ByVal status As System.Nullable(Of Int32), ByVal statusdate As System.Nullable(Of DateTime), ByVal issysentry As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

            ' Each argument is stored as passed; none is validated, trimmed or defaulted, so
            ' passing Nothing leaves that field empty.
            _CourseId = courseid
            _Code = code
            _Name = name
            _ShortName = shortname
            _CourseTypeId = coursetypeid
            _Status = status
            _StatusDate = statusdate
            _IsSysEntry = issysentry
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Returns Nothing for an object built with the empty constructor until a value is
        ''' assigned.
        ''' </summary>
        Public Overridable Property CourseId() As System.Nullable(Of Int32)
            Get
                Return _CourseId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CourseId = value
            End Set
        End Property

        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        Public Overridable Property ShortName() As String
            Get
                Return _ShortName
            End Get
            Set(ByVal value As String)
                _ShortName = value
            End Set
        End Property

        Public Overridable Property CourseTypeId() As System.Nullable(Of Int32)
            Get
                Return _CourseTypeId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CourseTypeId = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Status does not change StatusDate; callers that track when the status changed
        ''' must set both.
        ''' </summary>
        Public Overridable Property Status() As System.Nullable(Of Int32)
            Get
                Return _Status
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _Status = value
            End Set
        End Property

        Public Overridable Property StatusDate() As System.Nullable(Of DateTime)
            Get
                Return _StatusDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _StatusDate = value
            End Set
        End Property

        ''' <summary>
        ''' Tri-state flag: True, False, or Nothing when it was never set, so test HasValue before
        ''' reading Value.
        ''' </summary>
        Public Overridable Property IsSysEntry() As System.Nullable(Of Boolean)
            Get
                Return _IsSysEntry
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                _IsSysEntry = value
            End Set
        End Property

        ''' <summary>
        ''' The audit fields from here on are filled only by whoever sets them; this class does not
        ''' stamp them on creation or change.
        ''' </summary>
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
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

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _LastModifiedBy = value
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
