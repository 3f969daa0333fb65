#Region "NameSpace"

Imports System

#End Region

Namespace Model
#Region "c_OtherReceivable"

''' <summary>
''' Holds one record's nine nullable values in private fields, filled either all at once by the
''' nine-argument constructor or one at a time through overridable properties after the empty
''' constructor, with no validation, defaulting or cross-field checks anywhere.
''' </summary>
Public Class c_OtherReceivable

#Region "Private Members"

    ''' <summary>
    ''' Nullable, so the identifier stays Nothing until assigned, which lets callers tell "no value
    ''' yet" apart from zero.
    ''' </summary>
    Private _OtherReceivableId As System.Nullable(Of Int32)
    Private _Description As String
    ''' <summary>
    ''' The two account head ids are stored independently; nothing here stops them from being equal
    ''' or from having only one of them set.
    ''' </summary>
    Private _MappedAccountHeadIdCr As System.Nullable(Of Int32)
    Private _MappedAccountHeadIdDr As System.Nullable(Of Int32)
    ''' <summary>
    ''' The created and modified values are plain fields; no code here stamps them, so whoever
    ''' builds or edits an instance must set them.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _ReceivableCategory As System.Nullable(Of Int32)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its default, so each nullable has HasValue False and Description is
    ''' Nothing until set.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Arguments follow field order, and six parameters share the type Nullable(Of Int32), so
    ''' swapping for example createdby and lastmodifiedby still compiles and silently stores each
    ''' value in the other field.
    ''' </summary>
    Public Sub New(ByVal otherreceivableid As System.Nullable(Of Int32), ByVal description As String, ByVal mappedaccountheadidcr As System.Nullable(Of Int32), ByVal mappedaccountheadiddr As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal receivablecategory As System.Nullable(Of Int32))

        ' Assigns to the underscore fields because each parameter matches a property name apart
        ' from case, and VB ignores case, so inside this constructor the bare names refer to the
        ' parameters.
        _OtherReceivableId = otherreceivableid
        ' The string is kept as passed, so Nothing, empty and whitespace-only descriptions all
        ' pass through unchanged.
        _Description = description
        _MappedAccountHeadIdCr = mappedaccountheadidcr
        _MappedAccountHeadIdDr = mappedaccountheadiddr
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _ReceivableCategory = receivablecategory
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>Represents OtherReceivableId of c_OtherReceivable.</summary>
    Public Overridable Property OtherReceivableId() As System.Nullable(Of Int32)
        Get
            Return _OtherReceivableId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Each setter stores the value unchanged and raises no notification; because the
            ' properties are Overridable, a derived class can add checks, but the constructor
            ' writes the fields directly and skips any such override.
            _OtherReceivableId = value
        End Set
    End Property

    ''' <summary>Represents Description of c_OtherReceivable.</summary>
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    ''' <summary>Represents MappedAccountHeadIdCr of c_OtherReceivable.</summary>
    Public Overridable Property MappedAccountHeadIdCr() As System.Nullable(Of Int32)
        Get
            Return _MappedAccountHeadIdCr
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _MappedAccountHeadIdCr = value
        End Set
    End Property

    ''' <summary>Represents MappedAccountHeadIdDr of c_OtherReceivable.</summary>
    Public Overridable Property MappedAccountHeadIdDr() As System.Nullable(Of Int32)
        Get
            Return _MappedAccountHeadIdDr
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _MappedAccountHeadIdDr = value
        End Set
    End Property

    ''' <summary>Represents CreatedBy of c_OtherReceivable.</summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>Represents CreatedOn of c_OtherReceivable.</summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>Represents LastModifiedBy of c_OtherReceivable.</summary>
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>Represents LastModifiedOn of c_OtherReceivable.</summary>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>Represents ReceivableCategory of c_OtherReceivable.</summary>
    Public Overridable Property ReceivableCategory() As System.Nullable(Of Int32)
        Get
            Return _ReceivableCategory
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' No range is enforced, so a negative or unknown category number is kept exactly as
            ' given.
            _ReceivableCategory = value
        End Set
    End Property

#End Region

End Class

#End Region

End Namespace
