' Defines the entity for one x_EDLLoanPMI row: seven nullable fields, one per table column, each
' exposed through a plain overridable property with no checks. A property left Nothing means "no
' value": x_EDLLoanPMIDalc writes it as NULL on insert, leaves the column unchanged on update, and
' leaves it Nothing when reading a NULL column.
Namespace Model
Public Class x_EDLLoanPMI 
    Inherits AdEntity


#Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, which BuildList relies on when it fills only the non-NULL
    ''' columns.
    ''' </summary>
    Public Sub New()
        
    End Sub


    ''' <summary>
    ''' Sets all seven fields in column order, and any of them may be Nothing.
    ''' </summary>
    Public Sub New(ByVal edlloanpmiid As System.Nullable(Of Integer), ByVal edlloanid As System.Nullable(Of Integer), ByVal pmiid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _EDLLoanPMIId = edlloanpmiid
        _EDLLoanId = edlloanid
        _PMIId = pmiid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Private Members"

    Private _EDLLoanPMIId As System.Nullable(Of Integer)
    Private _EDLLoanId As System.Nullable(Of Integer)
    Private _PMIId As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' EDLLoanPMIId is the key: Update and Delete match on it when no criteria are given, while
    ''' Insert never writes it and reports the generated value back instead. Because ToListOfObjects
    ''' and ToDataTable reflect over public properties, any property added here also becomes a
    ''' required column.
    ''' </summary>
    Public Overridable Property EDLLoanPMIId() As System.Nullable(Of Integer)
        Get
            Return _EDLLoanPMIId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
                    
            _EDLLoanPMIId = Value           
        End Set
    End Property
    Public Overridable Property EDLLoanId() As System.Nullable(Of Integer)
        Get
            Return _EDLLoanId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
                    
            _EDLLoanId = Value           
        End Set
    End Property
    Public Overridable Property PMIId() As System.Nullable(Of Integer)
        Get
            Return _PMIId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
                    
            _PMIId = Value           
        End Set
    End Property
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
                    
            _CreatedBy = Value           
        End Set
    End Property
    ''' <summary>
    ''' DateTime.MinValue here counts as no value, and both Insert and Update store it as NULL.
    ''' </summary>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
                    
            _CreatedOn = Value           
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
                    
            _LastModifiedBy = Value           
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
#End Region

End Class

End Namespace
