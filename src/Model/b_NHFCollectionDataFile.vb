' Holds one record's values as a plain in-memory object derived from AdEntity, with no behaviour
' beyond storing and returning them. Values arrive either all at once through the full constructor
' or one at a time through the property setters. Each property reads and writes its own private
' field directly, so there is no validation, no conversion and no link between fields.
#Region "System NameSpace"
Imports System
#End Region

Namespace Model
    Public Class b_NHFCollectionDataFile
        Inherits AdEntity

#Region "Class Level Variable"
        ''' <summary>
        ''' Every value-type field is Nullable, so "not set" is Nothing and stays distinct from 0,
        ''' False or DateTime.MinValue; callers should test HasValue before reading Value, which
        ''' throws InvalidOperationException when empty.
        ''' </summary>
        Private _NHFCollectionDataFileId As Nullable(Of Integer)
        Private _ClientId As Nullable(Of Integer)
        Private _OrgElementId As Nullable(Of Integer)
        Private _SheetDate As Nullable(Of DateTime)
        ''' <summary>
        ''' Nothing and 0D are different states here: SheetAmount = 0D gives HasValue True and Value
        ''' 0, while Nothing gives HasValue False.
        ''' </summary>
        Private _SheetAmount As Nullable(Of Decimal)
        ''' <summary>
        ''' The two file-name strings are kept separately and are never compared or derived from
        ''' each other in this class.
        ''' </summary>
        Private _FileName As String
        Private _OriginalFileName As String
        ''' <summary>
        ''' Three states are possible: True, False, or Nothing when processing status was never
        ''' assigned.
        ''' </summary>
        Private _IsProcessed As Nullable(Of Boolean)
        ''' <summary>
        ''' CreatedBy is a String while LastModifiedBy is Nullable(Of Integer), so code that moves
        ''' values between the two audit pairs must convert explicitly.
        ''' </summary>
        Private _CreatedBy As String
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constructor"
        ''' <summary>
        ''' VB implicitly calls the parameterless AdEntity constructor; all fields then start as
        ''' Nothing, so every HasValue reads False until a setter runs.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments map positionally to fields in declaration order; values are stored exactly as
        ''' passed, so Nothing arguments leave those properties empty.
        ''' </summary>
        Public Sub New(ByVal nhfcollectiondatafileid As Nullable(Of Integer), ByVal clientid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal sheetdate As Nullable(Of DateTime), ByVal sheetamount As Nullable(Of Decimal), ByVal filename As String, ByVal originalfilename As String, ByVal isprocessed As Nullable(Of Boolean), ByVal createdby As String, ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            _NHFCollectionDataFileId = nhfcollectiondatafileid
            _ClientId = clientid
            _OrgElementId = orgelementid
            _SheetDate = sheetdate
            _SheetAmount = sheetamount
            _FileName = filename
            _OriginalFileName = originalfilename
            _IsProcessed = isprocessed
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
#End Region

#Region "Class Property Declarations"
        ''' <summary>
        ''' Properties are Overridable, so a derived class can change how any value is read or
        ''' stored; the base versions only pass through the backing field.
        ''' </summary>
        Public Overridable Property NHFCollectionDataFileId() As Nullable(Of Integer)
            Get
                Return _NHFCollectionDataFileId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _NHFCollectionDataFileId = Value
            End Set
        End Property

        Public Overridable Property ClientId() As Nullable(Of Integer)
            Get
                Return _ClientId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _ClientId = Value
            End Set
        End Property

        Public Overridable Property OrgElementId() As Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _OrgElementId = Value
            End Set
        End Property

        ''' <summary>
        ''' The stored DateTime keeps whatever Kind and time-of-day the caller supplied; nothing
        ''' here strips the time part.
        ''' </summary>
        Public Overridable Property SheetDate() As Nullable(Of DateTime)
            Get
                Return _SheetDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _SheetDate = Value
            End Set
        End Property

        Public Overridable Property SheetAmount() As Nullable(Of Decimal)
            Get
                Return _SheetAmount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _SheetAmount = Value
            End Set
        End Property

        Public Overridable Property FileName() As String
            Get
                Return _FileName
            End Get
            Set(ByVal Value As String)
                _FileName = Value
            End Set
        End Property

        Public Overridable Property OriginalFileName() As String
            Get
                Return _OriginalFileName
            End Get
            Set(ByVal Value As String)
                _OriginalFileName = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading IsProcessed.Value without checking HasValue throws when the status was never
        ''' set.
        ''' </summary>
        Public Overridable Property IsProcessed() As Nullable(Of Boolean)
            Get
                Return _IsProcessed
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                _IsProcessed = Value
            End Set
        End Property

        Public Overridable Property CreatedBy() As String
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As String)
                _CreatedBy = Value
            End Set
        End Property

        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Setting LastModifiedOn does not touch LastModifiedBy or CreatedOn; keeping the audit
        ''' fields consistent is left to the caller.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
