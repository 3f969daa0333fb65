Namespace Model
	''' <summary>
	''' Data holder for a message record. Each property reads and writes its own private field with
	''' no validation. Value-type members are Nullable so an absent value stays Nothing instead of a
	''' default number or date.
	''' </summary>
	Public Class sys_Messages

#Region "Constructors "

        ''' <summary>
        ''' Leaves every field Nothing, for callers that set properties one at a time.
        ''' </summary>
        Public Sub New()
        End Sub
		
		''' <summary>
		''' Assigns each argument to the field of the matching name; Nothing is stored as given.
		''' </summary>
		Public Sub New(ByVal messageid As System.Nullable(Of Int32), ByVal messagename As String, ByVal messagenumber As System.Nullable(Of Int32), ByVal classname As String, ByVal message As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Fields are set directly rather than through the Overridable properties, so a derived
            ' class's setter override does not run during construction.
            _MessageId = messageid
            _MessageName = messagename
            _MessageNumber = messagenumber
            _ClassName = classname
            _Message = message
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Public Properties "

		Private _MessageId As System.Nullable(Of Int32)

        ''' <summary>
        ''' Overridable, so a derived class can replace the getter or setter of any property.
        ''' </summary>
        Public Overridable Property MessageId() As System.Nullable(Of Int32)
            Get
                Return _MessageId
            End Get
            Set
                _MessageId = Value
            End Set
        End Property
		Private _MessageName As String

        Public Overridable Property MessageName() As String
            Get
                Return _MessageName
            End Get
            Set
                _MessageName = Value
            End Set
        End Property
		Private _MessageNumber As System.Nullable(Of Int32)

        Public Overridable Property MessageNumber() As System.Nullable(Of Int32)
            Get
                Return _MessageNumber
            End Get
            Set
                _MessageNumber = Value
            End Set
        End Property
		Private _ClassName As String

        Public Overridable Property ClassName() As String
            Get
                Return _ClassName
            End Get
            Set
                _ClassName = Value
            End Set
        End Property
		Private _Message As String

        Public Overridable Property Message() As String
            Get
                Return _Message
            End Get
            Set
                _Message = Value
            End Set
        End Property
		Private _CreatedBy As System.Nullable(Of Int32)

        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set
                _CreatedBy = Value
            End Set
        End Property
		''' <summary>
		''' CreatedOn and LastModifiedOn are Nullable dates, so an unset timestamp is Nothing rather
		''' than DateTime.MinValue.
		''' </summary>
		Private _CreatedOn As System.Nullable(Of DateTime)

        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set
                _CreatedOn = Value
            End Set
        End Property
		Private _LastModifiedBy As System.Nullable(Of Int32)

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set
                _LastModifiedBy = Value
            End Set
        End Property
		Private _LastModifiedOn As System.Nullable(Of DateTime)

        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set
                _LastModifiedOn = Value
            End Set
        End Property
#End Region

	End Class
End Namespace
