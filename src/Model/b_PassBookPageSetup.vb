#Region " Imports "

Imports System

#End Region

Namespace Model

#Region " b_PassBookPageSetup Class "

''' <summary>
''' Holds twelve Nullable values with no behavior of its own. Because every member is Nullable, "not
''' set" stays distinct from 0 or from any date.
''' </summary>
Public Class b_PassBookPageSetup

#Region " Class Member Declarations "

    ''' <summary>
    ''' Ten Int32 backing fields share one declaration; each starts with no value.
    ''' </summary>
    Private _PassBookPageSetupId, _PassBookFormatId, _TotalPages, _LinesPerPage, _IncrementLevel, _LineStartNumber, _CreatedBy, _LastModifiedBy, _LastLineNumber, _space As Nullable(Of Int32)
    ''' <summary>
    ''' The two date fields also stay without a value until something assigns them.
    ''' </summary>
    Private _CreatedOn, _LastModifiedOn As Nullable(Of DateTime)

#End Region

    ''' <summary>
    ''' Leaves every field without a value, so callers can create an empty instance and then fill
    ''' properties one at a time.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and their order differs from the field declarations: createdon
    ''' comes after createdby, and lastlinenumber and space come after lastmodifiedon. Callers must
    ''' follow this signature, not the field list. Passing Nothing for any argument leaves that
    ''' value unset.
    ''' </summary>
    Public Sub New(ByVal passbookpagesetupid As Nullable(Of Int32), ByVal passbookformatid As Nullable(Of Int32), ByVal totalpages As Nullable(Of Int32), ByVal linesperpage As Nullable(Of Int32), ByVal incrementlevel As Nullable(Of Int32), ByVal linestartnumber As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal lastlinenumber As Nullable(Of Int32), ByVal space As Nullable(Of Int32))
        _PassBookPageSetupId = passbookpagesetupid
        _PassBookFormatId = passbookformatid
        _TotalPages = totalpages
        _LinesPerPage = linesperpage
        _IncrementLevel = incrementlevel
        _LineStartNumber = linestartnumber
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _LastLineNumber = lastlinenumber
        _space = space
    End Sub

#Region " Class Property Declarations "

    ''' <summary>
    ''' Each property passes straight through with no validation. Any Int32, including 0 or a
    ''' negative number, is stored as given, and assigning Nothing clears the value. Because the
    ''' properties are Overridable, a subclass may replace this behavior.
    ''' </summary>
    Public Overridable Property PassBookPageSetupId() As Nullable(Of Int32)
        Get
            Return _PassBookPageSetupId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _PassBookPageSetupId = value
        End Set
    End Property
    Public Overridable Property PassBookFormatId() As Nullable(Of Int32)
        Get
            Return _PassBookFormatId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _PassBookFormatId = value
        End Set
    End Property
    Public Overridable Property TotalPages() As Nullable(Of Int32)
        Get
            Return _TotalPages
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _TotalPages = value
        End Set
    End Property
    Public Overridable Property LinesPerPage() As Nullable(Of Int32)
        Get
            Return _LinesPerPage
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LinesPerPage = value
        End Set
    End Property
    Public Overridable Property IncrementLevel() As Nullable(Of Int32)
        Get
            Return _IncrementLevel
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _IncrementLevel = value
        End Set
    End Property
    Public Overridable Property LineStartNumber() As Nullable(Of Int32)
        Get
            Return _LineStartNumber
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LineStartNumber = value
        End Set
    End Property
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' DateTime.MinValue is stored here as an ordinary value; nothing in this class treats it
    ''' specially.
    ''' </summary>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    Public Overridable Property LastLineNumber() As Nullable(Of Int32)
        Get
            Return _LastLineNumber
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastLineNumber = value
        End Set
    End Property
    ''' <summary>
    ''' The lower-case name is part of the public surface; renaming it changes the name every caller
    ''' and any name-based mapping must use.
    ''' </summary>
    Public Overridable Property space() As Nullable(Of Int32)
        Get
            Return _space
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _space = value
        End Set
    End Property
#End Region

End Class

#End Region

End Namespace
