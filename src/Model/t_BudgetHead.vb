Namespace Model
    Public Class t_BudgetHead
        Inherits AdEntity
        #Region "Member Variables"
        ''' <summary>
        ''' Every field is Nullable or a String, so Nothing marks a value that was never set, which
        ''' stays distinct from 0, False or DateTime.MinValue.
        ''' </summary>
        Private _budgetHeadId As Nullable(Of Int32)
        Private _HeadName As String
        ''' <summary>
        ''' Three states: True, False, or Nothing when unset.
        ''' </summary>
        Private _IsActive As Nullable(Of Boolean)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
        #End Region
        
        #Region "Constructors"
        ''' <summary>
        ''' Leaves every field Nothing; callers fill the record afterwards through the properties.
        ''' </summary>
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Copies each argument straight into its field with no checks, so Nothing is accepted for
        ''' any of them, including the id.
        ''' </summary>
        Public Sub New(budgetheadid As Nullable(Of Int32) , headname As String,isactive As Nullable(Of Boolean),createdby As Nullable(Of Int32),createdon As Nullable(Of DateTime),lastmodifiedby As Nullable(Of Int32),lastmodifiedon As Nullable(Of DateTime))
			Me._budgetHeadId = budgetheadid
			Me._HeadName = headname
			Me._IsActive = isactive
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
        End Sub
        #End Region
        
        #Region "Public Properties"
        ''' <summary>
        ''' Each property is Overridable, so a derived class can replace its get or set behaviour.
        ''' </summary>
        Public Overridable Property budgetHeadId() As Nullable(Of Int32)
            Get
                Return _budgetHeadId
            End Get
            Set
                ' Stores the value as given; nothing here rejects duplicates, negatives or
                ' Nothing.
                _budgetHeadId = Value
            End Set
        End Property
        
        Public Overridable Property HeadName() As String
            Get
                Return _HeadName
            End Get
            Set
                _HeadName = Value
            End Set
        End Property
        
        Public Overridable Property IsActive() As Nullable(Of Boolean)
            Get
                Return _IsActive
            End Get
            Set
                _IsActive = Value
            End Set
        End Property
        
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set
                _CreatedBy = Value
            End Set
        End Property
        
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set
                ' No setter fills the audit fields on its own, so CreatedBy and CreatedOn keep
                ' whatever a caller assigns.
                _CreatedOn = Value
            End Set
        End Property
        
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set
                _LastModifiedBy = Value
            End Set
        End Property
        
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set
                ' LastModifiedOn changes only when assigned here; changing HeadName or IsActive
                ' does not update it.
                _LastModifiedOn = Value
            End Set
        End Property

        #End Region
        
    End Class
End Namespace
