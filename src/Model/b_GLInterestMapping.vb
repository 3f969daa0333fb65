' Holds one record made of seven nullable integers and two nullable dates. The record itself sets
' no values and does no checking. Each private field is read and written only through its matching
' Overridable property, and no setter validates, converts or rejects what it is given. An instance
' starts either empty, through the parameterless constructor, or fully filled, through the
' nine-argument one. After that, any property can be changed in any order.
Namespace Model
Public Class b_GLInterestMapping
#Region " Properties "


        ''' <summary>
        ''' Every backing field is Nullable, so an unset value reads as Nothing with HasValue False
        ''' rather than as 0 or DateTime.MinValue. Callers must check HasValue before reading
        ''' .Value.
        ''' </summary>
        Private _GLInterestMappingId As System.Nullable(Of Int32)

        Private _AccountHeadId As System.Nullable(Of Int32)

        Private _TransactionDescriptionId As System.Nullable(Of Int32)

        Private _MappedAccountHeadId As System.Nullable(Of Int32)

        Private _CreatedBy As System.Nullable(Of Int32)

        Private _CreatedOn As System.Nullable(Of DateTime)

        Private _LastModifiedby As System.Nullable(Of Int32)

        Private _LastModifiedOn As System.Nullable(Of DateTime)

        Private _SuspenseAccountHeadId As System.Nullable(Of Int32)


#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves all nine fields as Nothing, for code that fills the properties one at a time
    ''' afterwards.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are copied to fields purely by position, and seven of them share the type
    ''' Nullable(Of Int32). Passing two ids in swapped order therefore compiles and runs without
    ''' error. For example, putting the mapped account head id where the account head id belongs
    ''' silently stores each value in the other's field.
    ''' </summary>
    Public Sub New(ByVal glinterestmappingid As System.Nullable(Of Int32), ByVal accountheadid As System.Nullable(Of Int32), ByVal transactiondescriptionid As System.Nullable(Of Int32), ByVal mappedaccountheadid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal suspenseaccountheadid As System.Nullable(Of Int32))

            _GLInterestMappingId = glinterestmappingid
            _AccountHeadId = accountheadid
            _TransactionDescriptionId = transactiondescriptionid
            _MappedAccountHeadId = mappedaccountheadid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedby = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _SuspenseAccountHeadId = suspenseaccountheadid

        End Sub
 
#End Region


        ''' <summary>
        ''' Because the property is Overridable, a subclass can replace this getter or setter, so
        ''' code holding a base-typed reference may not reach the field directly.
        ''' </summary>
        Public Overridable Property GLInterestMappingId() As System.Nullable(Of Int32)
            Get
                Return _GLInterestMappingId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _GLInterestMappingId = Value
            End Set
        End Property


        Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _AccountHeadId = Value
            End Set
        End Property


        Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Int32)
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionDescriptionId = Value
            End Set
        End Property


        Public Overridable Property MappedAccountHeadId() As System.Nullable(Of Int32)
            Get
                Return _MappedAccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _MappedAccountHeadId = Value
            End Set
        End Property


        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property


        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property


        ''' <summary>
        ''' Spelled LastModifiedby with a lowercase b, unlike CreatedBy. Anything that finds the
        ''' property by a case-sensitive name must use this exact spelling.
        ''' </summary>
        Public Overridable Property LastModifiedby() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedby
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LastModifiedby = Value
            End Set
        End Property


        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property


        Public Overridable Property SuspenseAccountHeadId() As System.Nullable(Of Int32)
            Get
                Return _SuspenseAccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                ' Like every other setter here, this accepts Nothing, which clears a value the
                ' constructor stored earlier.
                _SuspenseAccountHeadId = Value
            End Set
        End Property


    End Class
End Namespace
