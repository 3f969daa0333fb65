' Holds one row of the g_OSSTempStoreUserInput table in nullable fields, so an unset column can be
' told apart from a real value. The data access class treats Nothing as skip in Update and as NULL
' in Insert, and its reflection helpers map each public property to the column of the same name.
Namespace Model
Public Class g_OSSTempStoreUserInput

    #Region "Constructors"
        Public Sub New()
        End Sub
    
        ''' <summary>
        ''' Assigns all seven backing fields directly, so any setter override in a subclass does not
        ''' run here.
        ''' </summary>
        Public Sub New ( userinputid as Integer? , reportid as Integer? , reportvalue as Decimal? , createdby as Integer? , createdon as System.DateTime? , lastmodifiedby as Integer? , lastmodifiedon as System.DateTime? )
            Me.New()
            _UserInputId = userinputid
            _ReportId = reportid
            _ReportValue = reportvalue
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
    #End Region

    #Region "Properties"

   ''' <summary>
   ''' The row key: Insert never writes it, and Update and Delete use it to find the row when no
   ''' criteria is given.
   ''' </summary>
   Private _UserInputId  As Integer ?
    Public Overridable Property UserInputId() As Integer ?
        Get
            Return _UserInputId
        End Get
        Set(ByVal value As Integer ?)
            _UserInputId = value
        End Set
    End Property
   Private _ReportId  As Integer ?
    Public Overridable Property ReportId() As Integer ?
        Get
            Return _ReportId
        End Get
        Set(ByVal value As Integer ?)
            _ReportId = value
        End Set
    End Property
   ''' <summary>
   ''' Stays Nothing when the column is NULL; BuildList sets it only for non-null cells.
   ''' </summary>
   Private _ReportValue  As Decimal ?
    Public Overridable Property ReportValue() As Decimal ?
        Get
            Return _ReportValue
        End Get
        Set(ByVal value As Decimal ?)
            _ReportValue = value
        End Set
    End Property
   Private _CreatedBy  As Integer ?
    Public Overridable Property CreatedBy() As Integer ?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer ?)
            _CreatedBy = value
        End Set
    End Property
   Private _CreatedOn  As System.DateTime ?
    Public Overridable Property CreatedOn() As System.DateTime ?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.DateTime ?)
            _CreatedOn = value
        End Set
    End Property
   Private _LastModifiedBy  As Integer ?
    Public Overridable Property LastModifiedBy() As Integer ?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer ?)
            _LastModifiedBy = value
        End Set
    End Property
   Private _LastModifiedOn  As System.DateTime ?
    Public Overridable Property LastModifiedOn() As System.DateTime ?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.DateTime ?)
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
