' Two plain data holders are defined here. x_EDLLoanDetail keeps one text value placed by a loan
' id, a column id and a row id. x_EDLLoanDetailColumn keeps the code, label, order and display
' settings of a column. The two connect only through the EDLLoanDetailColumnId each carries, and
' any matching is left to the code that loads or saves them. Every property reads or writes its
' backing field with no checks, so either class can be filled through its full constructor or
' built empty and set property by property, in any order.
Imports Pelravia.DataAccessComponent
Namespace Model

''' <summary>
''' Each of the nine fields is nullable or a String, so an instance built with the default
''' constructor holds Nothing everywhere. Callers that read an id must test HasValue before using
''' Value, or an InvalidOperationException follows.
''' </summary>
Public Class [x_EDLLoanDetail]
        Inherits AdEntity


        ''' <summary>
        ''' Nothing here assigns or checks this id, so an unsaved detail can carry Nothing, while a
        ''' zero would look like a real key.
        ''' </summary>
        Private _EDLLoanDetailId As System.Nullable(Of Integer)
        Private _EDLLoanId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Holds the same kind of key as x_EDLLoanDetailColumn.EDLLoanDetailColumnId below. No
        ''' lookup is made here, so a number that names no column is kept as given.
        ''' </summary>
        Private _EDLLoanDetailColumnId As System.Nullable(Of Integer)
        ''' <summary>
        ''' No check here that the combination of loan, column and row ids is unique, so two details
        ''' may carry the same three ids.
        ''' </summary>
        Private _EDLLoanDetailRowId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Kept as text, whatever type the matching column's TextDataType stands for. No
        ''' conversion, trimming or length check against TextMaxLength happens in this class.
        ''' </summary>
        Private _DetailValue As String
        Private _CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Declared as Nullable(Of DateTime) while the property uses Nullable(Of Date). In Visual
        ''' Basic, Date is DateTime, so the getter and setter pass the value straight through.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)


        ''' <summary>
        ''' EDLLoanDetailId
        ''' </summary>

        Public Overridable Property [EDLLoanDetailId]() As System.Nullable(Of Integer)
            Get
                Return _EDLLoanDetailId
            End Get
            Set(value As System.Nullable(Of Integer))
                ' Overridable, like every property here, so a derived class may add checks in the
                ' setter. The constructors below write the fields directly and so skip any such
                ' override.
                _EDLLoanDetailId = value
            End Set
        End Property

        ''' <summary>
        ''' EDLLoanId
        ''' </summary>

        Public Overridable Property [EDLLoanId]() As System.Nullable(Of Integer)
            Get
                Return _EDLLoanId
            End Get
            Set(value As System.Nullable(Of Integer))
                _EDLLoanId = value
            End Set
        End Property

        ''' <summary>
        ''' EDLLoanDetailColumnId
        ''' </summary>

        Public Overridable Property [EDLLoanDetailColumnId]() As System.Nullable(Of Integer)
            Get
                Return _EDLLoanDetailColumnId
            End Get
            Set(value As System.Nullable(Of Integer))
                _EDLLoanDetailColumnId = value
            End Set
        End Property

        ''' <summary>
        ''' EDLLoanDetailRowId
        ''' </summary>

        Public Overridable Property [EDLLoanDetailRowId]() As System.Nullable(Of Integer)
            Get
                Return _EDLLoanDetailRowId
            End Get
            Set(value As System.Nullable(Of Integer))
                _EDLLoanDetailRowId = value
            End Set
        End Property

        ''' <summary>
        ''' DetailValue
        ''' </summary>

        Public Overridable Property [DetailValue]() As String
            Get
                Return _DetailValue
            End Get
            Set(value As String)
                ' An empty string and Nothing are both stored as given and stay distinct. Setting
                ' this, or any other property, touches only its own field, so LastModifiedOn and
                ' LastModifiedBy are not refreshed by it.
                _DetailValue = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy
        ''' </summary>
        Public Overridable Property [CreatedBy]() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn
        ''' </summary>

        Public Overridable Property [CreatedOn]() As System.Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(value As System.Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property
        ''' <summary>
        ''' LastModifiedBy
        ''' </summary>

        Public Overridable Property [LastModifiedBy]() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn
        ''' </summary>

        Public Overridable Property [LastModifiedOn]() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(value As System.Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterized Constructor
        ''' </summary>
        Public Sub New(ByVal edlloandetailid As System.Nullable(Of Integer), ByVal edlloanid As System.Nullable(Of Integer), ByVal edlloandetailcolumnid As System.Nullable(Of Integer), ByVal edlloandetailrowid As System.Nullable(Of Integer), ByVal detailvalue As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            ' Inside this constructor each parameter name matches its property name apart from
            ' letter case. Visual Basic ignores case, so the parameter hides the property, and
            ' assigning through Me to the underscore fields is how the values reach the object.
            ' All nine arguments are positional and six share Nullable(Of Integer), so swapping
            ' two of them, such as the loan id and the column id, compiles and silently stores
            ' them in the wrong places.
            Me._EDLLoanDetailId = edlloandetailid
            Me._EDLLoanId = edlloanid
            Me._EDLLoanDetailColumnId = edlloandetailcolumnid
            Me._EDLLoanDetailRowId = edlloandetailrowid
            Me._DetailValue = detailvalue
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Default Constructor
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Describes a column rather than a value. Its fourteen fields are set with no checks, and
    ''' unlike the detail class none of them points at a loan.
    ''' </summary>
    Public Class [x_EDLLoanDetailColumn]
        Inherits AdEntity


        Private _EDLLoanDetailColumnId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Code and Description accept Nothing or duplicates, so any uniqueness across columns has
        ''' to be kept by the code that fills them.
        ''' </summary>
        Private _Code As String
        Private _Description As String
        ''' <summary>
        ''' Kept as given; this class does not sort by it or ensure that two columns hold different
        ''' numbers.
        ''' </summary>
        Private _SequenceNo As System.Nullable(Of Integer)
        ''' <summary>
        ''' The three flags are Nullable(Of Integer), not Boolean, so a caller may get Nothing, 0, 1
        ''' or any other integer. This class reads no meaning into them, and code that tests them
        ''' must decide how Nothing and values other than 0 or 1 are treated.
        ''' </summary>
        Private _IsEnabled As System.Nullable(Of Integer)
        Private _IsReadOnly As System.Nullable(Of Integer)
        Private _IsBold As System.Nullable(Of Integer)
        ''' <summary>
        ''' TextMaxLength, TextAlignment and TextDataType are stored integers only. Nothing here
        ''' applies them to a detail's DetailValue, and the meaning of their values is not fixed by
        ''' this class.
        ''' </summary>
        Private _TextMaxLength As System.Nullable(Of Integer)
        Private _TextAlignment As System.Nullable(Of Integer)
        Private _TextDataType As System.Nullable(Of Integer)
        ''' <summary>
        ''' The audit fields are not stamped here; CreatedOn and LastModifiedOn stay Nothing until a
        ''' caller sets them or passes them to the constructor.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)


        ''' <summary>
        ''' EDLLoanDetailColumnId
        ''' </summary>

        Public Overridable Property [EDLLoanDetailColumnId]() As System.Nullable(Of Integer)
            Get
                Return _EDLLoanDetailColumnId
            End Get
            Set(value As System.Nullable(Of Integer))
                _EDLLoanDetailColumnId = value
            End Set
        End Property

        ''' <summary>
        ''' Code
        ''' </summary>

        Public Overridable Property [Code]() As String
            Get
                Return _Code
            End Get
            Set(value As String)
                _Code = value
            End Set
        End Property

        ''' <summary>
        ''' Description
        ''' </summary>

        Public Overridable Property [Description]() As String
            Get
                Return _Description
            End Get
            Set(value As String)
                _Description = value
            End Set
        End Property

        ''' <summary>
        ''' SequenceNo
        ''' </summary>

        Public Overridable Property [SequenceNo]() As System.Nullable(Of Integer)
            Get
                Return _SequenceNo
            End Get
            Set(value As System.Nullable(Of Integer))
                _SequenceNo = value
            End Set
        End Property

        ''' <summary>
        ''' IsEnabled
        ''' </summary>

        Public Overridable Property [IsEnabled]() As System.Nullable(Of Integer)
            Get
                Return _IsEnabled
            End Get
            Set(value As System.Nullable(Of Integer))
                _IsEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' IsReadOnly
        ''' </summary>

        Public Overridable Property [IsReadOnly]() As System.Nullable(Of Integer)
            Get
                Return _IsReadOnly
            End Get
            Set(value As System.Nullable(Of Integer))
                _IsReadOnly = value
            End Set
        End Property

        ''' <summary>
        ''' IsBold
        ''' </summary>

        Public Overridable Property [IsBold]() As System.Nullable(Of Integer)
            Get
                Return _IsBold
            End Get
            Set(value As System.Nullable(Of Integer))
                _IsBold = value
            End Set
        End Property

        ''' <summary>
        ''' TextMaxLength
        ''' </summary>

        Public Overridable Property [TextMaxLength]() As System.Nullable(Of Integer)
            Get
                Return _TextMaxLength
            End Get
            Set(value As System.Nullable(Of Integer))
                _TextMaxLength = value
            End Set
        End Property

        ''' <summary>
        ''' TextAlignment
        ''' </summary>

        Public Overridable Property [TextAlignment]() As System.Nullable(Of Integer)
            Get
                Return _TextAlignment
            End Get
            Set(value As System.Nullable(Of Integer))
                _TextAlignment = value
            End Set
        End Property

        ''' <summary>
        ''' TextDataType
        ''' </summary>

        Public Overridable Property [TextDataType]() As System.Nullable(Of Integer)
            Get
                Return _TextDataType
            End Get
            Set(value As System.Nullable(Of Integer))
                _TextDataType = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy
        ''' </summary>
        Public Overridable Property [CreatedBy]() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn
        ''' </summary>

        Public Overridable Property [CreatedOn]() As System.Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(value As System.Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property
        ''' <summary>
        ''' LastModifiedBy
        ''' </summary>

        Public Overridable Property [LastModifiedBy]() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn
        ''' </summary>

        Public Overridable Property [LastModifiedOn]() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(value As System.Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterized Constructor
        ''' </summary>
        Public Sub New(ByVal edlloandetailcolumnid As System.Nullable(Of Integer), ByVal code As String, ByVal description As String, ByVal sequenceno As System.Nullable(Of Integer), ByVal isenabled As System.Nullable(Of Integer), ByVal isreadonly As System.Nullable(Of Integer), ByVal isbold As System.Nullable(Of Integer), ByVal textmaxlength As System.Nullable(Of Integer), ByVal textalignment As System.Nullable(Of Integer), ByVal textdatatype As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            ' As in the detail constructor, the lower-case parameters hide the properties of the
            ' same name, so values go to the fields through Me, bypassing any overridden setter.
            ' The fourteen positional arguments follow the field order above, and ten of them are
            ' Nullable(Of Integer), so a swap between, say, IsEnabled and IsReadOnly compiles
            ' without warning.
            Me._EDLLoanDetailColumnId = edlloandetailcolumnid
            Me._Code = code
            Me._Description = description
            Me._SequenceNo = sequenceno
            Me._IsEnabled = isenabled
            Me._IsReadOnly = isreadonly
            Me._IsBold = isbold
            Me._TextMaxLength = textmaxlength
            Me._TextAlignment = textalignment
            Me._TextDataType = textdatatype
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Default Constructor
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

End Namespace
