' Holds one document record as a mutable data object with eighteen fields, each exposed through a
' get/set property that reads or writes its backing field directly, with no validation or
' conversion. An instance can be built empty and filled property by property, or filled at once
' through the full constructor, which copies each argument into its matching field. Nothing in the
' class depends on the order in which members are called.
Namespace Model
Public Class b_document
    Inherits AdEntity

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at its default: Nothing for the strings and no value for the Nullable
    ''' numbers and dates, so callers can set only the properties they need afterwards.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and many share a type (six Nullable(Of Integer), six Nullable(Of
    ''' Date), five String), so swapping two, such as createdby and lastmodifiedby, still compiles
    ''' and silently stores each in the other's field; keep this order or use named arguments.
    ''' </summary>
    Public Sub New(ByVal documentid As System.Nullable(Of Integer), ByVal documenttypeid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal documentdate As System.Nullable(Of Date), ByVal referenceno As String, ByVal issuedby As String, ByVal value As System.Nullable(Of Decimal), ByVal expirydate As System.Nullable(Of Date), ByVal lienamount As System.Nullable(Of Decimal), ByVal path As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal validfilename As String, ByVal pmiedldetailid As System.Nullable(Of Integer), ByVal remarks As String, ByVal releasedate As System.Nullable(Of Date))
        ' Each argument is stored exactly as passed, with no null check, trimming or range check,
        ' so a Nothing argument leaves its field empty.
        _DocumentId = documentid
        _DocumentTypeId = documenttypeid
        _AccountId = accountid
        _DocumentDate = documentdate
        _ReferenceNo = referenceno
        _IssuedBy = issuedby
        ' VB names ignore case, so the parameter value hides the Value property inside this
        ' constructor; assigning the field _Value avoids any ambiguity.
        _Value = value
        _ExpiryDate = expirydate
        _LienAmount = lienamount
        _Path = path
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _ValidFileName = validfilename
        _PmiEdlDetailId = pmiedldetailid
        _Remarks = remarks
        _ReleaseDate = releasedate
    End Sub
#End Region

#Region "Private Vars"
    ''' <summary>
    ''' Numbers and dates are Nullable so that "not set" stays distinct from 0 or Date.MinValue;
    ''' HasValue is False until something is assigned.
    ''' </summary>
    Private _DocumentId As System.Nullable(Of Integer)
    Private _DocumentTypeId As System.Nullable(Of Integer)
    Private _AccountId As System.Nullable(Of Integer)
    Private _DocumentDate As System.Nullable(Of Date)
    Private _ReferenceNo As String
    Private _IssuedBy As String
    ''' <summary>
    ''' Decimal keeps amounts such as 1500.75 exact, unlike Double.
    ''' </summary>
    Private _Value As System.Nullable(Of Decimal)
    Private _ExpiryDate As System.Nullable(Of Date)
    ''' <summary>
    ''' Nothing in this class compares LienAmount with Value, so any combination of the two can be
    ''' stored.
    ''' </summary>
    Private _LienAmount As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Stored as given; no check is made that the string is a well-formed or existing path.
    ''' </summary>
    Private _Path As String
    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' CreatedOn and LastModifiedOn are plain fields; nothing here fills them in automatically when
    ''' the object is created or changed.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of Date)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of Date)
    Private _ValidFileName As String
    Private _PmiEdlDetailId As System.Nullable(Of Integer)
    Private _Remarks As String
    ''' <summary>
    ''' DocumentDate, ExpiryDate and ReleaseDate are independent fields, and no order between them
    ''' is enforced.
    ''' </summary>
    Private _ReleaseDate As System.Nullable(Of Date)


#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Properties are Overridable, so a derived class can replace the getter or setter; here the
    ''' getter returns the field and the setter writes it.
    ''' </summary>
    Public Overridable Property DocumentId() As System.Nullable(Of Integer)
        Get
            Return _DocumentId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Assigning Nothing clears the stored Id, making HasValue False.
            _DocumentId = value
        End Set
    End Property
    Public Overridable Property DocumentTypeId() As System.Nullable(Of Integer)
        Get
            Return _DocumentTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DocumentTypeId = value
        End Set
    End Property
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountId = value
        End Set
    End Property
    Public Overridable Property DocumentDate() As System.Nullable(Of Date)
        Get
            Return _DocumentDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _DocumentDate = value
        End Set
    End Property
    Public Overridable Property ReferenceNo() As String
        Get
            Return _ReferenceNo
        End Get
        Set(ByVal value As String)
            _ReferenceNo = value
        End Set
    End Property
    Public Overridable Property IssuedBy() As String
        Get
            Return _IssuedBy
        End Get
        Set(ByVal value As String)
            _IssuedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Within this Set, value names the incoming argument rather than this property, because the
    ''' parameter shadows the member of the same name.
    ''' </summary>
    Public Overridable Property Value() As System.Nullable(Of Decimal)
        Get
            Return _Value
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _Value = value
        End Set
    End Property
    Public Overridable Property ExpiryDate() As System.Nullable(Of Date)
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _ExpiryDate = value
        End Set
    End Property
    Public Overridable Property LienAmount() As System.Nullable(Of Decimal)
        Get
            Return _LienAmount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _LienAmount = value
        End Set
    End Property
    ''' <summary>
    ''' Setting Path does not change ValidFileName; the two strings are kept separately and never
    ''' derived from each other.
    ''' </summary>
    Public Overridable Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property
    Public Overridable Property ValidFileName() As String
        Get
            Return _ValidFileName
        End Get
        Set(ByVal value As String)
            _ValidFileName = value
        End Set
    End Property
    ''' <summary>
    ''' Stored and returned unchanged like the other Id properties.
    ''' </summary>
    Public Overridable Property PmiEdlDetailId() As System.Nullable(Of Integer)
        Get
            Return _PmiEdlDetailId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _PmiEdlDetailId = value
        End Set
    End Property
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' Like ExpiryDate, this is returned exactly as set, without comparison to any other date.
    ''' </summary>
    Public Overridable Property ReleaseDate() As System.Nullable(Of Date)
        Get
            Return _ReleaseDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _ReleaseDate = value
        End Set
    End Property

#End Region




End Class
End Namespace
