Imports Microsoft.VisualBasic
Imports System
Namespace Model
''' <summary>
''' Plain data holder for one b_Signature row. Every field is Nullable or a reference, so "not set"
''' stays distinct from 0, False or a real date. b_SignatureDalc relies on that to send NULL on
''' insert and to leave columns out of an update.
''' </summary>
Public Class b_Signature

    #Region "Variables declaration for Field"

    Dim _SignatureId As Integer?
    Dim _AccountId As Integer?
    Dim _Signature As Byte()
    Dim _isActive As Boolean?
    Dim _CreatedBy As Integer?
    Dim _CreatedOn As DateTime?
    Dim _LastModifiedBy As Integer?
    Dim _LastModifiedOn As DateTime?
    Dim _PassedBy As Integer?

    #End Region

    #Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing; BuildList and ToListOfObjects create instances this way and then
    ''' fill only the non-NULL columns.
    ''' </summary>
    Public Sub New()
  End Sub

    ''' <summary>
    ''' Copies each argument into its field unchanged, with no checks; the parameters follow the
    ''' same order as the table's columns.
    ''' </summary>
    Public Sub New( ByVal signatureid As Integer? , ByVal accountid As Integer? , ByVal signature As Byte() , ByVal isactive As Boolean? , ByVal createdby As Integer? , ByVal createdon As DateTime? , ByVal lastmodifiedby As Integer? , ByVal lastmodifiedon As DateTime? , ByVal passedby As Integer? )
    _SignatureId = signatureid
    _AccountId = accountid
    _Signature = signature
    _isActive = isactive
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
    _PassedBy = passedby

    End Sub

    #End Region 

    #Region "Public Properties"

#Region "Property SignatureId"

	''' <summary>
	''' Gets or sets SignatureId.
	''' </summary>	
    Public Overridable Property SignatureId() As Integer?
        Get 
            ' Update and Delete read this value to find the row. Insert does not write the new
            ' identity back here; it hands it out through its ByRef argument.
            Return (_SignatureId)
        End Get
        Set(ByVal value As Integer?)
            _SignatureId = value
        End Set
    End Property

#End Region

#Region "Property AccountId"

	''' <summary>
	''' Gets or sets AccountId.
	''' </summary>	
    Public Overridable Property AccountId() As Integer?
        Get 
            Return (_AccountId)
        End Get
        Set(ByVal value As Integer?)
            _AccountId = value
        End Set
    End Property

#End Region

#Region "Property Signature"

	''' <summary>
	''' Gets or sets Signature.
	''' </summary>	
    Public Overridable Property Signature() As Byte()
        Get 
            ' The stored array itself is returned, not a copy, so changes made through the result
            ' are seen by this object.
            Return (_Signature)
        End Get
        Set(ByVal value As Byte())
            _Signature = value
        End Set
    End Property

#End Region

#Region "Property isActive"

	''' <summary>
	''' Gets or sets isActive.
	''' </summary>	
    Public Overridable Property isActive() As Boolean?
        Get 
            Return (_isActive)
        End Get
        Set(ByVal value As Boolean?)
            _isActive = value
        End Set
    End Property

#End Region

#Region "Property CreatedBy"

	''' <summary>
	''' Gets or sets CreatedBy.
	''' </summary>	
    Public Overridable Property CreatedBy() As Integer?
        Get 
            Return (_CreatedBy)
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

#End Region

#Region "Property CreatedOn"

	''' <summary>
	''' Gets or sets CreatedOn.
	''' </summary>	
    Public Overridable Property CreatedOn() As DateTime?
        Get 
            Return (_CreatedOn)
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

#End Region

#Region "Property LastModifiedBy"

	''' <summary>
	''' Gets or sets LastModifiedBy.
	''' </summary>	
    Public Overridable Property LastModifiedBy() As Integer?
        Get 
            Return (_LastModifiedBy)
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

#End Region

#Region "Property LastModifiedOn"

	''' <summary>
	''' Gets or sets LastModifiedOn.
	''' </summary>	
    Public Overridable Property LastModifiedOn() As DateTime?
        Get 
            Return (_LastModifiedOn)
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

#End Region

#Region "Property PassedBy"

	''' <summary>
	''' Gets or sets PassedBy.
	''' </summary>	
    Public Overridable Property PassedBy() As Integer?
        Get 
            Return (_PassedBy)
        End Get
        Set(ByVal value As Integer?)
            _PassedBy = value
        End Set
    End Property

#End Region

#End Region

End Class
End Namespace
