' Holds one record of nine optional values: two integer ids, two dates, free-text remarks, and
' creator and modifier ids with timestamps. It has no logic of its own. Values come in through the
' full constructor, which copies each argument into its field, or through the empty constructor
' followed by the setters. Each property reads and writes its field directly, so whatever is
' stored, including Nothing, is returned unchanged.
Imports System

Namespace Model

Public Class x_LitigationHearing
    Inherits AdEntity
     ''' <summary>
     ''' Every field except _Remarks is Nullable, so an unset value stays Nothing rather than 0 or
     ''' DateTime.MinValue, and callers can tell "not supplied" apart from a real zero or date.
     ''' </summary>
     Private _LitigationHearingId         As  System.Nullable(Of Integer) 
     Private _CaseSuitId         As  System.Nullable(Of Integer) 
     Private _HearingDate         As  System.Nullable(Of DateTime) 
     Private _Remarks          As  String
     Private _NextHearingDate         As  System.Nullable(Of DateTime) 
     Private _CreatedBy         As  System.Nullable(Of Integer) 
     Private _CreatedOn         As  System.Nullable(Of DateTime) 
     Private _LastModifiedBy         As  System.Nullable(Of Integer) 
     Private _LastModifiedOn         As  System.Nullable(Of DateTime) 

#Region "Constructors"

         ''' <summary>
         ''' Leaves all nine fields as Nothing until callers assign them through the setters.
         ''' </summary>
         Public Sub New()
        End Sub


        ''' <summary>
        ''' Arguments are positional and several share a type, so swapping two Integer? or two
        ''' DateTime? arguments still compiles and stores values in the wrong fields.
        ''' </summary>
        Public Sub New( _
         ByVal litigationhearingid   As  System.Nullable(Of Integer), _
         ByVal casesuitid   As  System.Nullable(Of Integer), _
         ByVal hearingdate   As  System.Nullable(Of DateTime), _
         ByVal remarks    As  String, _
         ByVal nexthearingdate   As  System.Nullable(Of DateTime), _
         ByVal createdby   As  System.Nullable(Of Integer), _
         ByVal createdon   As  System.Nullable(Of DateTime), _
         ByVal lastmodifiedby   As  System.Nullable(Of Integer), _
         ByVal lastmodifiedon   As  System.Nullable(Of DateTime) _
        )

            Me._LitigationHearingId = litigationhearingid
            Me._CaseSuitId = casesuitid
            Me._HearingDate = hearingdate
            Me._Remarks = remarks
            Me._NextHearingDate = nexthearingdate
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region


#Region "Public Properties"


''' <summary>
''' Every property is Overridable, so a derived class may replace any getter or setter, and callers
''' using this type then get the derived behaviour.
''' </summary>
Public Overridable Property LitigationHearingId() As System.Nullable(Of Integer) 
        Get
             Return Me._LitigationHearingId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LitigationHearingId = value
        End Set
    End Property

Public Overridable Property CaseSuitId() As System.Nullable(Of Integer) 
        Get
             Return Me._CaseSuitId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CaseSuitId = value
        End Set
    End Property

Public Overridable Property HearingDate() As System.Nullable(Of DateTime) 
        Get
             Return Me._HearingDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._HearingDate = value
        End Set
    End Property

''' <summary>
''' Nothing and an empty string stay distinct here; no trimming or length check is applied.
''' </summary>
Public Overridable Property Remarks() As String  
        Get
             Return Me._Remarks 
        End Get
        Set(ByVal value As String )
            Me._Remarks  = value
        End Set
    End Property

''' <summary>
''' No order between this date and HearingDate is enforced; an earlier next date is stored as given.
''' </summary>
Public Overridable Property NextHearingDate() As System.Nullable(Of DateTime) 
        Get
             Return Me._NextHearingDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._NextHearingDate = value
        End Set
    End Property

Public Overridable Property CreatedBy() As System.Nullable(Of Integer) 
        Get
             Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

Public Overridable Property CreatedOn() As System.Nullable(Of DateTime) 
        Get
             Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property

Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer) 
        Get
             Return Me._LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property

''' <summary>
''' No setter fills the audit values automatically; callers must assign the timestamps and user ids
''' themselves.
''' </summary>
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime) 
        Get
             Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property

#End Region

End Class

End Namespace
