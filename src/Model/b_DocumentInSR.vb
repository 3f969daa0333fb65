Imports Pelravia.Bank.Model

Namespace Model

''' <summary>
''' Class of Model classes
''' </summary>
Public Class b_DocumentInSR
    Inherits AdEntity
#Region "Class b_DocumentInSR Variable Declarations."

    ''' <summary>
    ''' Every field is a nullable value type, so an instance built with the parameterless
    ''' constructor holds Nothing in all eight until a property is set.
    ''' </summary>
    Private _DocumentInSRId As Integer?
    Private _DocumentId As Integer?
    ''' <summary>
    ''' Status has three states: True, False and Nothing. A caller writing "If x.Status Then" gets
    ''' False for Nothing, so unset and False look the same there.
    ''' </summary>
    Private _Status As Boolean?
    Private _DocumentReleaseId As Integer?
    Private _CreatedBy As Integer?
    ''' <summary>
    ''' CreatedOn and LastModifiedOn are stored exactly as given, with no check that one precedes
    ''' the other.
    ''' </summary>
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Integer?
    Private _LastModifiedOn As DateTime?
#End Region

#Region "Class b_DocumentInSR Constructors."
    ''' <summary>
    ''' This is 1st type of Constructor
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' This is 2nd type of Constructor declaration
    ''' </summary>
    Public Sub New( _
    ByVal documentinsrid As Integer?, _
    ByVal documentid As Integer?, _
    ByVal status As Boolean?, _
    ByVal documentreleaseid As Integer?, _
    ByVal createdby As Integer?, _
    ByVal createdon As DateTime?, _
    ByVal lastmodifiedby As Integer?, _
    ByVal lastmodifiedon As DateTime?)

        ' Arguments go straight into the fields without validation, so passing Nothing for a
        ' parameter leaves that value unset, as the parameterless constructor would.
        _DocumentInSRId = documentinsrid
        _DocumentId = documentid
        _Status = status
        _DocumentReleaseId = documentreleaseid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub
#End Region

#Region "Class b_DocumentInSR Public Properties."

    ''' <summary>
    ''' Each property is Overridable and only reads or writes its backing field. The constructor
    ''' assigns the fields directly, so a derived class's overridden setters do not run during
    ''' construction.
    ''' </summary>
    Public Overridable Property DocumentInSRId() As Integer?
        Get
            Return _DocumentInSRId
        End Get

        Set(ByVal Value As Integer?)
            _DocumentInSRId = Value
        End Set

    End Property

    Public Overridable Property DocumentId() As Integer?
        Get
            Return _DocumentId
        End Get

        Set(ByVal Value As Integer?)
            _DocumentId = Value
        End Set

    End Property

    Public Overridable Property Status() As Boolean?
        Get
            Return _Status
        End Get

        Set(ByVal Value As Boolean?)
            _Status = Value
        End Set

    End Property

    Public Overridable Property DocumentReleaseId() As Integer?
        Get
            Return _DocumentReleaseId
        End Get

        Set(ByVal Value As Integer?)
            _DocumentReleaseId = Value
        End Set

    End Property

    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get

        Set(ByVal Value As Integer?)
            _CreatedBy = Value
        End Set

    End Property

    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get

        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set

    End Property

    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get

        Set(ByVal Value As Integer?)
            _LastModifiedBy = Value
        End Set

    End Property

    ''' <summary>
    ''' No property is updated automatically when another changes, so callers must set
    ''' LastModifiedOn and LastModifiedBy themselves.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get

        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set

    End Property

#End Region

End Class
End Namespace
