' Holds one recovery agent record as plain data, deriving from AdEntity. The parameterless
' constructor leaves every field Nothing, while the nine-argument constructor fills all fields in
' one call. Each property then reads or writes its backing field directly, with no validation,
' defaulting or change tracking.
Namespace Model

Public Class b_RecoveryAgent
    Inherits AdEntity 

#Region " Member Variables "

    ''' <summary>
    ''' Nullable lets a record that has no id yet be told apart from one whose id really is 0.
    ''' </summary>
    Private _RecoveryAgentId As Nullable(Of Int32)
    Private _Code As String
    Private _ContactName As String
    Private _AddressId As Nullable(Of Int32)
    ''' <summary>
    ''' Three states: Nothing means unknown, which is distinct from False.
    ''' </summary>
    Private _Status As Nullable(Of Boolean)
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifyBy As Nullable(Of Int32)
    Private _LastModifyOn As Nullable(Of DateTime)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Both strings and every Nullable field start as Nothing here, so readers must handle missing
    ''' values.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Values are stored positionally with no checks, so swapping createdby and lastmodifyby still
    ''' compiles, because both are Nullable(Of Int32).
    ''' </summary>
    Public Sub New(ByVal recoveryagentid As Nullable(Of Int32), ByVal code As String, ByVal contactname As String, ByVal addressid As Nullable(Of Int32), ByVal status As Nullable(Of Boolean), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifyon As Nullable(Of DateTime))
        Me._RecoveryAgentId = recoveryagentid
        Me._Code = code
        Me._ContactName = contactname
        Me._AddressId = addressid
        Me._Status = status
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifyOn = lastmodifyon
    End Sub

#End Region 'End Of Constructors

#Region " Public Properties "

''' <summary>
''' Every property is Overridable, so a subclass can replace its get or set behaviour.
''' </summary>
Public Overridable Property RecoveryAgentId() As Nullable(Of Int32)
        
    Get
    Return _RecoveryAgentId
            
	End Get
    Set(ByVal Value As Nullable(Of Int32))
            _RecoveryAgentId = Value
        End Set
End Property

Public Overridable Property Code() As String
        
    Get
    Return _Code
            
	End Get
    Set(ByVal Value As String)
            _Code = Value
        End Set
End Property

Public Overridable Property ContactName() As String
        
    Get
    Return _ContactName
            
	End Get
    Set(ByVal Value As String)
            _ContactName = Value
        End Set
End Property

''' <summary>
''' Stores only the numeric reference; no address is loaded or checked here.
''' </summary>
Public Overridable Property AddressId() As Nullable(Of Int32)
        
    Get
    Return _AddressId
            
	End Get
    Set(ByVal Value As Nullable(Of Int32))
            _AddressId = Value
        End Set
End Property

Public Overridable Property Status() As Nullable(Of Boolean)
        
    Get
    Return _Status
            
	End Get
    Set(ByVal Value As Nullable(Of Boolean))
            _Status = Value
        End Set
End Property

Public Overridable Property CreatedBy() As Nullable(Of Int32)
        
    Get
    Return _CreatedBy
            
	End Get
    Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
End Property

''' <summary>
''' Nothing in this class stamps these audit values; callers must supply them.
''' </summary>
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        
    Get
    Return _CreatedOn
            
	End Get
    Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
End Property

Public Overridable Property LastModifyBy() As Nullable(Of Int32)
        
    Get
    Return _LastModifyBy
            
	End Get
    Set(ByVal Value As Nullable(Of Int32))
            _LastModifyBy = Value
        End Set
End Property

Public Overridable Property LastModifyOn() As Nullable(Of DateTime)
        
    Get
    Return _LastModifyOn
            
	End Get
    Set(ByVal Value As Nullable(Of DateTime))
            _LastModifyOn = Value
        End Set
End Property

#End Region

End Class
End Namespace
