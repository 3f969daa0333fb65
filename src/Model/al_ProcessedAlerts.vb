Namespace Model
''' <summary>
''' Documentation for al_ProcessedAlerts
''' </summary>
Public Class al_ProcessedAlerts



#Region "Constructors"

    ''' <summary>
    ''' Contructor for al_ProcessedAlerts - Creates a new instance of al_ProcessedAlerts
    ''' </summary>
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Constructor for al_ProcessedAlerts - Creates a new instance of al_ProcessedAlerts and initializes all fields
    ''' </summary>
    Public Sub New(ByVal processedalertid As Nullable(Of System.Int32), ByVal alertid As Nullable(Of System.Int32), ByVal processeddate As Nullable(Of System.DateTime), ByVal accountid As Nullable(Of System.Int32), ByVal alertmessage As String, ByVal defaultdate As Nullable(Of System.DateTime), ByVal extrainfo1 As String, ByVal extrainfo2 As String, ByVal createdby As Nullable(Of System.Int32), ByVal createdon As Nullable(Of System.DateTime), ByVal lastmodifyby As Nullable(Of System.Int32), ByVal lastmodifiedon As Nullable(Of System.DateTime))
        ' Fields are set directly, not through the Overridable properties, so a subclass's setter
        ' overrides do not run during construction.
        _ProcessedAlertId = processedalertid
        _AlertId = alertid
        _ProcessedDate = processeddate
        _AccountId = accountid
        _AlertMessage = alertmessage
        _DefaultDate = defaultdate
        _ExtraInfo1 = extrainfo1
        _ExtraInfo2 = extrainfo2
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
	End Sub

#End Region

#Region "Public Properties" 

    ''' <summary>
    ''' Get and set ProcessedAlertId. 
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    Public Overridable Property ProcessedAlertId() As Nullable(Of System.Int32)
        Get
            ' No setter checks its input. Whatever is assigned is stored and returned unchanged,
            ' including Nothing.
            Return _ProcessedAlertId
        End Get
		Set(ByVal value As Nullable(Of System.Int32))
            ' VB is case-insensitive, so Value here is the setter's value parameter.
            _ProcessedAlertId = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set AlertId. 
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    Public Overridable Property AlertId() As Nullable(Of System.Int32)
        Get
            Return _AlertId
        End Get
		Set(ByVal value As Nullable(Of System.Int32))
            _AlertId = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set ProcessedDate. 
    ''' </summary>
    ''' <value>DateTime</value>
    ''' <returns>DateTime</returns>
    Public Overridable Property ProcessedDate() As Nullable(Of System.DateTime)
        Get
            Return _ProcessedDate
        End Get
		Set(ByVal value As Nullable(Of System.DateTime))
            _ProcessedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set AccountId. 
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    Public Overridable Property AccountId() As Nullable(Of System.Int32)
        Get
            Return _AccountId
        End Get
		Set(ByVal value As Nullable(Of System.Int32))
            ' No range check is made, so zero or negative ids are accepted the same as any other
            ' value.
            _AccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set AlertMessage. 
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    Public Overridable Property AlertMessage() As String
        Get
            Return _AlertMessage
        End Get
		Set(ByVal value As String)
            ' Strings are stored as given, with no trimming or length check. Nothing and an empty
            ' string stay distinct values.
            _AlertMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set DefaultDate. 
    ''' </summary>
    ''' <value>DateTime</value>
    ''' <returns>DateTime</returns>
    Public Overridable Property DefaultDate() As Nullable(Of System.DateTime)
        Get
            Return _DefaultDate
        End Get
		Set(ByVal value As Nullable(Of System.DateTime))
            ' DefaultDate is not derived from ProcessedDate or any other field. It holds only what
            ' is assigned.
            _DefaultDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set ExtraInfo1. 
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    Public Overridable Property ExtraInfo1() As String
        Get
            Return _ExtraInfo1
        End Get
		Set(ByVal value As String)
            _ExtraInfo1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set ExtraInfo2. 
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    Public Overridable Property ExtraInfo2() As String
        Get
            Return _ExtraInfo2
        End Get
		Set(ByVal value As String)
            _ExtraInfo2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set CreatedBy. 
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    Public Overridable Property CreatedBy() As Nullable(Of System.Int32)
        Get
            Return _CreatedBy
        End Get
		Set(ByVal value As Nullable(Of System.Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set CreatedOn. 
    ''' </summary>
    ''' <value>DateTime</value>
    ''' <returns>DateTime</returns>
    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
		Set(ByVal value As Nullable(Of System.DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set LastModifyBy. 
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    Public Overridable Property LastModifyBy() As Nullable(Of System.Int32)
        Get
            Return _LastModifyBy
        End Get
		Set(ByVal value As Nullable(Of System.Int32))
            _LastModifyBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set LastModifiedOn. 
    ''' </summary>
    ''' <value>DateTime</value>
    ''' <returns>DateTime</returns>
    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
		Set(ByVal value As Nullable(Of System.DateTime))
            ' LastModifiedOn and LastModifyBy are not updated automatically when other properties
            ' change. Callers must set them.
            _LastModifiedOn = Value
        End Set
    End Property


#End Region

#Region "Private Variables"

    ''' <summary>
    ''' Every value field is Nullable, so "not set" stays distinct from 0 or DateTime.MinValue. An
    ''' instance built with the parameterless constructor has every field unset.
    ''' </summary>
    Private _ProcessedAlertId As Nullable(Of System.Int32)
    Private _AlertId As Nullable(Of System.Int32)
    Private _ProcessedDate As Nullable(Of System.DateTime)
    Private _AccountId As Nullable(Of System.Int32)
    Private _AlertMessage As String
    Private _DefaultDate As Nullable(Of System.DateTime)
    Private _ExtraInfo1 As String
    Private _ExtraInfo2 As String
    Private _CreatedBy As Nullable(Of System.Int32)
    Private _CreatedOn As Nullable(Of System.DateTime)
    Private _LastModifyBy As Nullable(Of System.Int32)
    Private _LastModifiedOn As Nullable(Of System.DateTime)

#End Region

End Class
End Namespace
