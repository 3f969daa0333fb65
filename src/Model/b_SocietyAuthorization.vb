' Holds one record of a society's chairman and secretary names, each with a from/to date range,
' plus who created and last changed the record and when. Data enters through the twelve-argument
' constructor, which writes every backing field at once, or through the parameterless constructor
' and then the property setters. The properties only read and write their fields, with no checks
' or side effects.
Imports System
Namespace Model
Public Class b_SocietyAuthorization
    
    ''' <summary>
    ''' Leaves every field at Nothing, so each Nullable property reports HasValue False and both
    ''' names stay Nothing until set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each argument may be Nothing and is stored unchanged. Callers must keep this order, because
    ''' neighbouring parameters share types and a swap would still compile.
    ''' </summary>
    Public Sub New(ByVal societychildid as Nullable(Of Integer), ByVal societyid as Nullable(Of Integer), ByVal chairmanname as String, ByVal chairmanauthfrom as Nullable(Of DateTime), ByVal chairmanauthto as Nullable(Of DateTime), ByVal secretaryname as String, ByVal secretaryauthfrom as Nullable(Of DateTime), ByVal secretaryauthto as Nullable(Of DateTime), ByVal createdby as Nullable(Of Integer), ByVal createdon as Nullable(Of DateTime), ByVal lastmodifyby as Nullable(Of Integer), ByVal lastmodifiedon as Nullable(Of DateTime))
        ' Visual Basic names are case-insensitive, so SocietyChildId here resolves to the
        ' parameter societychildid, which hides the same-named property inside this constructor.
        ' The same holds for each assignment below.
        Me._SocietyChildId = SocietyChildId
        Me._SocietyId = SocietyId
        Me._ChairmanName = ChairmanName
        Me._ChairmanAuthFrom = ChairmanAuthFrom
        Me._ChairmanAuthTo = ChairmanAuthTo
        Me._SecretaryName = SecretaryName
        Me._SecretaryAuthFrom = SecretaryAuthFrom
        Me._SecretaryAuthTo = SecretaryAuthTo
        Me._CreatedBy = CreatedBy
        Me._CreatedOn = CreatedOn
        Me._LastModifyBy = LastModifyBy
        ' Writing the fields directly means an override of these Overridable properties in a
        ' derived class does not run during construction.
        Me._LastModifiedOn = LastModifiedOn
    End Sub


    Private _SocietyChildId as Nullable(Of Integer) 

    Private _SocietyId as Nullable(Of Integer) 

    Private _ChairmanName as String 

    ''' <summary>
    ''' The date pairs are kept as given. Nothing here compares From with To, so a reversed or
    ''' half-set range is stored as is.
    ''' </summary>
    Private _ChairmanAuthFrom as Nullable(Of DateTime) 

    Private _ChairmanAuthTo as Nullable(Of DateTime) 

    Private _SecretaryName as String 

    Private _SecretaryAuthFrom as Nullable(Of DateTime) 

    Private _SecretaryAuthTo as Nullable(Of DateTime) 

    Private _CreatedBy as Nullable(Of Integer) 

    Private _CreatedOn as Nullable(Of DateTime) 

    Private _LastModifyBy as Nullable(Of Integer) 

    Private _LastModifiedOn as Nullable(Of DateTime) 

    ''' <summary>
    ''' Each property is Overridable, so a derived class can replace its getter or setter. The base
    ''' versions pass values straight through to the matching field.
    ''' </summary>
    Public Overridable Property SocietyChildId() as Nullable(Of Integer)
        Get
            Return _SocietyChildId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SocietyChildId = Value
        End Set
    End Property

    Public Overridable Property SocietyId() as Nullable(Of Integer)
        Get
            Return _SocietyId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _SocietyId = Value
        End Set
    End Property

    Public Overridable Property ChairmanName() as String
        Get
            Return _ChairmanName
        End Get
        Set(ByVal value As String )
            _ChairmanName = Value
        End Set
    End Property

    Public Overridable Property ChairmanAuthFrom() as Nullable(Of DateTime)
        Get
            Return _ChairmanAuthFrom
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ChairmanAuthFrom = Value
        End Set
    End Property

    Public Overridable Property ChairmanAuthTo() as Nullable(Of DateTime)
        Get
            Return _ChairmanAuthTo
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ChairmanAuthTo = Value
        End Set
    End Property

    Public Overridable Property SecretaryName() as String
        Get
            Return _SecretaryName
        End Get
        Set(ByVal value As String )
            _SecretaryName = Value
        End Set
    End Property

    Public Overridable Property SecretaryAuthFrom() as Nullable(Of DateTime)
        Get
            Return _SecretaryAuthFrom
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _SecretaryAuthFrom = Value
        End Set
    End Property

    Public Overridable Property SecretaryAuthTo() as Nullable(Of DateTime)
        Get
            Return _SecretaryAuthTo
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _SecretaryAuthTo = Value
        End Set
    End Property

    Public Overridable Property CreatedBy() as Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    Public Overridable Property CreatedOn() as Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    Public Overridable Property LastModifyBy() as Nullable(Of Integer)
        Get
            Return _LastModifyBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifyBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other audit properties, this holds whatever the caller supplies, because the class
    ''' never sets the time itself.
    ''' </summary>
    Public Overridable Property LastModifiedOn() as Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
