' Holds one record of thirteen values as a plain data object: an id, a name, a line size, a linked
' id, account and instrument ids, audit fields and one free-text parameter. Every value except the
' two strings is a Nullable, so an unset value stays distinct from zero. The parameterless
' constructor leaves every field Nothing for filling through the properties, while the full
' constructor sets all thirteen in one call. No property checks or changes its value, so any rules
' on these values live outside this class.
Imports AdDataAccessComponent

Namespace Model
    Public Class b_DDPOFormats
        Inherits AdEntity


#Region "Constructors"

        Public Sub New()
            ' Runs the AdEntity parameterless constructor; the full constructor below has no
            ' explicit MyBase.New, but Visual Basic still inserts the same implicit base call
            ' there.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Arguments are positional and copied straight into the backing fields with no checks, and
        ''' Nothing leaves that value unset. Many neighbouring parameters are all Integer?, so
        ''' swapping two, such as isdd and createdby, still compiles and silently stores values in
        ''' the wrong fields.
        ''' </summary>
        Public Sub New(ByVal ddpoformatsid As Nullable(Of Integer), ByVal formatname As String, ByVal accountheadid As Nullable(Of Integer), ByVal isdd As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal linesize As Nullable(Of Integer), ByVal linkformatid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal instrumenttype As Nullable(Of Integer), ByVal param1 As String)
            ' Writes go to the private fields rather than the properties, so a derived class that
            ' overrides a setter is bypassed during construction.
            _DDPOFormatsId = ddpoformatsid
            _FormatName = formatname
            _AccountHeadId = accountheadid
            _IsDD = isdd
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _linesize = linesize
            _LinkFormatID = linkformatid
            _AccountId = accountid
            _InstrumentType = instrumenttype
            _Param1 = param1
        End Sub
#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Each property is Overridable and simply returns or stores its backing field; reading one
        ''' before it is set gives Nothing, so callers must test HasValue before using .Value.
        ''' </summary>
        Private _DDPOFormatsId As Nullable(Of Integer)
        Public Overridable Property DDPOFormatsId() As Nullable(Of Integer)
            Get
                Return _DDPOFormatsId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _DDPOFormatsId = Value
            End Set
        End Property

        Private _FormatName As String
        Public Overridable Property FormatName() As String
            Get
                Return _FormatName
            End Get

            Set(ByVal Value As String)
                _FormatName = Value
            End Set
        End Property

        Private _AccountHeadId As Nullable(Of Integer)
        Public Overridable Property AccountHeadId() As Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Typed as Integer? rather than Boolean, and nothing here limits it, so any integer or
        ''' Nothing is stored as given.
        ''' </summary>
        Private _IsDD As Nullable(Of Integer)
        Public Overridable Property IsDD() As Nullable(Of Integer)
            Get
                Return _IsDD
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _IsDD = Value
            End Set
        End Property

        Private _CreatedBy As Nullable(Of Integer)
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as DateTime? while the constructor takes Date?; both name the same type, so no
        ''' conversion happens.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get

            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Private _LastModifiedBy As Nullable(Of Integer)
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Private _LastModifiedOn As Nullable(Of DateTime)
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get

            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' The lowercase name is kept as is; since Visual Basic ignores case, a member spelled
        ''' LineSize elsewhere in this class would clash with this one.
        ''' </summary>
        Private _linesize As Nullable(Of Integer)
        Public Overridable Property linesize() As Nullable(Of Integer)
            Get
                Return _linesize
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _linesize = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds only a bare number; this class never looks it up or checks that it matches any
        ''' DDPOFormatsId.
        ''' </summary>
        Private _LinkFormatID As Nullable(Of Integer)
        Public Overridable Property LinkFormatID() As Nullable(Of Integer)
            Get
                Return _LinkFormatID
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _LinkFormatID = Value
            End Set
        End Property

        Private _AccountId As Nullable(Of Integer)
        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                Return _AccountId
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property

        Private _InstrumentType As Nullable(Of Integer)
        Public Overridable Property InstrumentType() As Nullable(Of Integer)
            Get
                Return _InstrumentType
            End Get

            Set(ByVal Value As Nullable(Of Integer))
                _InstrumentType = Value
            End Set
        End Property

        ''' <summary>
        ''' May be Nothing, empty or any text, and is returned exactly as stored.
        ''' </summary>
        Private _Param1 As String
        Public Overridable Property Param1() As String
            Get
                Return _Param1
            End Get

            Set(ByVal Value As String)
                _Param1 = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
