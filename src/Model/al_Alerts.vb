' Holds one al_Alerts row in memory as eight nullable fields, with no behaviour beyond storing and
' returning them. Nothing in a field means no value. The data access code writes it as NULL on
' insert, leaves the column untouched on update, and keeps it Nothing when the database column is
' NULL on read. The reflection converters match the public properties to table columns by name.
Namespace Model
Public Class al_Alerts

    #Region " Variables Declaration "
    ''' <summary>
    ''' Every field starts as Nothing, so a new instance passed to Update changes no columns.
    ''' </summary>
    Dim _AlertId As Int32? = Nothing
    Dim _ParentAlertId As Int32? = Nothing
    Dim _AlertCode As String = Nothing
    Dim _Alert As String = Nothing
    Dim _CreatedBy As Int32? = Nothing
    Dim _CreatedOn As DateTime? = Nothing
    Dim _LastModifiedBy As Int32? = Nothing
    Dim _LastModifiedOn As DateTime? = Nothing
    #End Region

    #Region " Constructors "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments follow the table's column order, AlertId first, and any of them may be Nothing.
    ''' </summary>
    Public Sub New(ByVal alertid As Int32?, ByVal parentalertid As Int32?, ByVal alertcode As String, ByVal alert As String, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
        _AlertId = alertid
        _ParentAlertId = parentalertid
        _AlertCode = alertcode
        _Alert = alert
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    #End Region

    #Region "Properties"
    ''' <summary>
    ''' AlertId is the key used by the default Update and Delete paths; Insert never reads it and
    ''' does not set it.
    ''' </summary>
    Public Overridable Property AlertId() As Int32?
        Get
            Return _AlertId
        End Get
        Set(ByVal Value As Int32?)
            _AlertId = value
        End Set
    End Property

    Public Overridable Property ParentAlertId() As Int32?
        Get
            Return _ParentAlertId
        End Get
        Set(ByVal Value As Int32?)
            _ParentAlertId = value
        End Set
    End Property

    Public Overridable Property AlertCode() As String
        Get
            Return _AlertCode
        End Get
        Set(ByVal Value As String)
            _AlertCode = value
        End Set
    End Property

    Public Overridable Property Alert() As String
        Get
            Return _Alert
        End Get
        Set(ByVal Value As String)
            _Alert = value
        End Set
    End Property

    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Int32?)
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

    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property

    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property


    #End Region

End Class
End Namespace
