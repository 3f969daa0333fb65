' A plain data holder for one print-settings record: sixteen nullable values with no logic, filled
' either through the full constructor or one property at a time after the empty constructor, and
' read back unchanged.
Imports System

Namespace Model
''' <summary>
''' No field depends on another and nothing is validated, so any mix of values, including all
''' Nothing, is a valid instance.
''' </summary>
Public Class b_DDPOPrintSettings 
	''' <summary>
	''' Leaves every field at its default: each Nullable has no value and Caption is Nothing, so
	''' callers must check HasValue before reading Value.
	''' </summary>
	Public Sub New( ) 
    End Sub
    
	''' <summary>
	''' The arguments are positional and thirteen of them share Nullable(Of Int32), so swapping two,
	''' for example rowno and columnno, still compiles and silently stores a row number of the
	''' intended column.
	''' </summary>
	Public Sub New(   ddpoprintsettingsid As System.Nullable(Of Int32),   ddpoformatsid As System.Nullable(Of Int32),   ddpoprintitemid As System.Nullable(Of Int32),   rowno As System.Nullable(Of Int32),   width As System.Nullable(Of Int32),   columnno As System.Nullable(Of Int32),   isvisible As System.Nullable(Of Boolean),   caption As String,   captionwidth As System.Nullable(Of Int32),   captionrowno As System.Nullable(Of Int32),   captioncolumnno As System.Nullable(Of Int32),   captionisvisible As System.Nullable(Of Boolean),   createdby As System.Nullable(Of Int32),   createdon As System.Nullable(Of DateTime),   lastmodifiedby As System.Nullable(Of Int32),   lastmodifiedon As System.Nullable(Of DateTime))
		' The constructor writes the backing fields directly rather than going through the
		' Overridable setters, so a subclass that overrides a setter does not see values passed
		' here.
		Me._DDPOPrintSettingsId = ddpoprintsettingsid
		Me._DDPOFormatsId = ddpoformatsid
		Me._DDPOPrintItemId = ddpoprintitemid
		Me._RowNo = rowno
		Me._Width = width
		Me._ColumnNo = columnno
		Me._IsVisible = isvisible
		Me._Caption = caption
		Me._CaptionWidth = captionwidth
		Me._CaptionRowNo = captionrowno
		Me._CaptionColumnNo = captioncolumnno
		Me._CaptionIsVisible = captionisvisible
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
    End Sub
    
    ''' <summary>
    ''' Nothing in any of these fields means the value was never supplied; the class supplies no
    ''' default to replace it.
    ''' </summary>
    Private _DDPOPrintSettingsId As System.Nullable(Of Int32)
    Private _DDPOFormatsId As System.Nullable(Of Int32)
    Private _DDPOPrintItemId As System.Nullable(Of Int32)
    Private _RowNo As System.Nullable(Of Int32)
    Private _Width As System.Nullable(Of Int32)
    Private _ColumnNo As System.Nullable(Of Int32)
    ''' <summary>
    ''' A three-state flag: True, False, or Nothing, and callers decide how Nothing is treated,
    ''' since reading Value on an empty Nullable throws InvalidOperationException.
    ''' </summary>
    Private _IsVisible As System.Nullable(Of Boolean)
    ''' <summary>
    ''' Caption is a reference String, so Nothing and an empty string are distinct values and both
    ''' are stored as given.
    ''' </summary>
    Private _Caption As String
    Private _CaptionWidth As System.Nullable(Of Int32)
    Private _CaptionRowNo As System.Nullable(Of Int32)
    Private _CaptionColumnNo As System.Nullable(Of Int32)
    Private _CaptionIsVisible As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    
    ''' <summary>
    ''' Every property is Overridable and simply returns or replaces its field; because Nullable is
    ''' a structure, the getter hands back a copy.
    ''' </summary>
    Public Overridable Property DDPOPrintSettingsId() As System.Nullable(Of Int32) 
        Get
            Return Me._DDPOPrintSettingsId
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            ' Visual Basic names are case-insensitive, so the lowercase value here is the setter's
            ' Value parameter.
            Me._DDPOPrintSettingsId = value
        End Set
    End Property
    
    Public Overridable Property DDPOFormatsId() As System.Nullable(Of Int32) 
        Get
            Return Me._DDPOFormatsId
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._DDPOFormatsId = value
        End Set
    End Property
    
    Public Overridable Property DDPOPrintItemId() As System.Nullable(Of Int32) 
        Get
            Return Me._DDPOPrintItemId
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._DDPOPrintItemId = value
        End Set
    End Property
    
    Public Overridable Property RowNo() As System.Nullable(Of Int32) 
        Get
            Return Me._RowNo
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._RowNo = value
        End Set
    End Property
    
    ''' <summary>
    ''' The width is stored without any range check, so zero or negative widths are accepted.
    ''' </summary>
    Public Overridable Property Width() As System.Nullable(Of Int32) 
        Get
            Return Me._Width
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._Width = value
        End Set
    End Property
    
    Public Overridable Property ColumnNo() As System.Nullable(Of Int32) 
        Get
            Return Me._ColumnNo
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._ColumnNo = value
        End Set
    End Property
    
    Public Overridable Property IsVisible() As System.Nullable(Of Boolean) 
        Get
            Return Me._IsVisible
        End Get
        Set (ByVal Value As System.Nullable(Of Boolean))
            Me._IsVisible = value
        End Set
    End Property
    
    Public Overridable Property Caption() As String 
        Get
            Return Me._Caption
        End Get
        Set (ByVal Value As String)
            Me._Caption = value
        End Set
    End Property
    
    ''' <summary>
    ''' The caption group mirrors the item's own width, row, column and visibility, letting the
    ''' caption be placed and hidden independently of the item it labels.
    ''' </summary>
    Public Overridable Property CaptionWidth() As System.Nullable(Of Int32) 
        Get
            Return Me._CaptionWidth
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._CaptionWidth = value
        End Set
    End Property
    
    Public Overridable Property CaptionRowNo() As System.Nullable(Of Int32) 
        Get
            Return Me._CaptionRowNo
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._CaptionRowNo = value
        End Set
    End Property
    
    Public Overridable Property CaptionColumnNo() As System.Nullable(Of Int32) 
        Get
            Return Me._CaptionColumnNo
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._CaptionColumnNo = value
        End Set
    End Property
    
    Public Overridable Property CaptionIsVisible() As System.Nullable(Of Boolean) 
        Get
            Return Me._CaptionIsVisible
        End Get
        Set (ByVal Value As System.Nullable(Of Boolean))
            Me._CaptionIsVisible = value
        End Set
    End Property
    
    ''' <summary>
    ''' The audit values are never filled in by this class; whoever creates or changes an instance
    ''' must set CreatedBy, CreatedOn and the LastModified pair.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32) 
        Get
            Return Me._CreatedBy
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
    
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime) 
        Get
            Return Me._CreatedOn
        End Get
        Set (ByVal Value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32) 
        Get
            Return Me._LastModifiedBy
        End Get
        Set (ByVal Value As System.Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property
    
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime) 
        Get
            Return Me._LastModifiedOn
        End Get
        Set (ByVal Value As System.Nullable(Of DateTime))
            ' The DateTime is stored exactly as given, with no conversion of its Kind or time
            ' zone.
            Me._LastModifiedOn = value
        End Set
    End Property
    
End Class
End Namespace
