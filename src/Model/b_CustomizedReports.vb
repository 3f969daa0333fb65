Imports System
Imports AdDataAccessComponent
Namespace Model

''' <summary>
''' This object represents the properties and methods of a b_CustomizedReports.
''' </summary>
''' <CreateDate>2009-04-07</CreateDate>
Public Class b_CustomizedReports
    Inherits AdEntity
    
#Region "Variables"
        ''' <summary>
        ''' Every backing field starts as Nothing, meaning no value has been given; Integer? lets
        ''' CustomizedReportId and CommandType be absent as well.
        ''' </summary>
        Private _CustomizedReportId As Integer? = Nothing
        
        Private _ReportTitle As String = Nothing
        
        Private _ReportNo As String = Nothing
        
        Private _CommandType As Integer? = Nothing
        
        Private _CommandText As String = Nothing
        
        Private _ReportPath As String = Nothing
        
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves every property at Nothing, so a caller sets only the ones it needs.
    ''' </summary>
    Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Assigns each argument to its backing field in parameter order, with no checks; a Nothing
    ''' argument leaves that property unset.
    ''' </summary>
    Public Sub New(ByVal customizedreportid As Integer?, ByVal reporttitle As String, ByVal reportno As String, ByVal commandtype As Integer?, ByVal commandtext As String, ByVal reportpath As String)
        _CustomizedReportId = customizedreportid
        _ReportTitle = reporttitle
        _ReportNo = reportno
        _CommandType = commandtype
        _CommandText = commandtext
        _ReportPath = reportpath
    End Sub
#End Region

#Region "Properties"
    
    ''' <summary>
    ''' b_CustomizedReportObjects records carry a CustomizedReportId column of the same name, which
    ''' the data layer writes and reads as Int32.
    ''' </summary>
    Public Overridable Property CustomizedReportId() As Integer?
        Get
            Return _CustomizedReportId
        End Get
        Set(ByVal value As Integer?)
            _CustomizedReportId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like every property here, this is a plain pass-through to its field; because it is
    ''' Overridable, a derived class can change the get or set behaviour.
    ''' </summary>
    Public Overridable Property ReportTitle() As String
        Get
            Return _ReportTitle
        End Get
        Set(ByVal value As String)
            _ReportTitle = value
        End Set
    End Property
    
    Public Overridable Property ReportNo() As String
        Get
            Return _ReportNo
        End Get
        Set(ByVal value As String)
            _ReportNo = value
        End Set
    End Property
    
    Public Overridable Property CommandType() As Integer?
        Get
            Return _CommandType
        End Get
        Set(ByVal value As Integer?)
            _CommandType = value
        End Set
    End Property
    
    Public Overridable Property CommandText() As String
        Get
            Return _CommandText
        End Get
        Set(ByVal value As String)
            _CommandText = value
        End Set
    End Property
    
    Public Overridable Property ReportPath() As String
        Get
            Return _ReportPath
        End Get
        Set(ByVal value As String)
            _ReportPath = value
        End Set
    End Property
	
#End Region
End Class
End Namespace
