#Region "Imports"


#End Region

#Region "g_YearEndLogDetail"

Namespace Model
''' <summary>
''' Holds one detail row linked to a year-end log through YearEndLogId, with a type, remarks and
''' creation data. Each numeric and date member is nullable, so Nothing can mean the value was never
''' set.
''' </summary>
Public Class g_YearEndLogDetail
    Inherits AdEntity


#Region "Member Variables"
    Private _YearEndLogDetailId As Integer?
    Private _YearEndLogId As Integer?
    Private _Type As String
    Private _Remarks As String
    Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?


#End Region


#Region "Constructors"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every argument straight into its field without validation. Nothing is accepted for
    ''' any member.
    ''' </summary>
    Public Sub New(ByVal yearendlogdetailid As Integer?, ByVal yearendlogid As Integer?, ByVal type As String, ByVal remarks As String, ByVal createdby As Integer?, ByVal createdon As DateTime?)
        _YearEndLogDetailId = yearendlogdetailid
        _YearEndLogId = yearendlogid
        _Type = type
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Each property is Overridable and simply reads or writes its backing field, with no checks or
    ''' conversions.
    ''' </summary>
    Public Overridable Property YearEndLogDetailId() As Integer?
        Get
            Return _YearEndLogDetailId
        End Get
        Set(ByVal Value As Integer?)
            _YearEndLogDetailId = value
        End Set
    End Property
    Public Overridable Property YearEndLogId() As Integer?
        Get
            Return _YearEndLogId
        End Get
        Set(ByVal Value As Integer?)
            _YearEndLogId = value
        End Set
    End Property
    Public Overridable Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = value
        End Set
    End Property
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = value
        End Set
    End Property
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Integer?)
            _CreatedBy = value
        End Set
    End Property
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = value
        End Set
    End Property
#End Region

End Class
End Namespace
#End Region
