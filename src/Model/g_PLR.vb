Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model    
    ''' <summary>
    ''' The Model class for the table "g_PLR".
    ''' </summary>
    Public Class g_PLR       
    
        'property declarations
        Private _PLRId As Int32? 
        ''' <summary>
        ''' Every field is nullable. Nothing marks a value that g_PLRDalc.Update leaves unchanged
        ''' and Insert stores as NULL.
        ''' </summary>
        Private _FromDate As DateTime? 
        Private _ToDate As DateTime? 
        Private _InterestRate As Decimal? 
        Private _CreatedBy As Int32? 
        Private _CreatedOn As DateTime? 
        Private _LastModifiedBy As Int32? 
        Private _LastModifiedOn As DateTime? 
        ''' <summary>
        ''' Leaves every field Nothing. BuildList and ToListOfObjects depend on it, since they
        ''' create the object first and fill it afterwards.
        ''' </summary>
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Each argument is copied into its field in parameter order. Nothing arguments leave
        ''' fields unset.
        ''' </summary>
        Public Sub New(ByVal plrid As Int32?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal interestrate As Decimal?, ByVal createdby As Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As DateTime?)
             Me._PLRId = plrid
             Me._FromDate = fromdate
             Me._ToDate = todate
             Me._InterestRate = interestrate
             Me._CreatedBy = createdby
             Me._CreatedOn = createdon
             Me._LastModifiedBy = lastmodifiedby
             Me._LastModifiedOn = lastmodifiedon
        End Sub
    
	    ''' <summary>
	    ''' Property names must match the g_PLR column names exactly, because the data access code
	    ''' maps reader columns and DataTable columns to them by name. PLRId is generated by the
	    ''' database and used only in WHERE clauses.
	    ''' </summary>
	    Public Overridable Property PLRId() As Int32? 
		    Get
			    Return Me._PLRId
		    End Get
		    Set
			    Me._PLRId = value
		    End Set
	    End Property	
	    ''' <summary>
	    ''' A DateTime.MinValue here is stored as NULL by both Insert and Update.
	    ''' </summary>
	    Public Overridable Property FromDate() As DateTime? 
		    Get
			    Return Me._FromDate
		    End Get
		    Set
			    Me._FromDate = value
		    End Set
	    End Property	
	    Public Overridable Property ToDate() As DateTime? 
		    Get
			    Return Me._ToDate
		    End Get
		    Set
			    Me._ToDate = value
		    End Set
	    End Property	
	    ''' <summary>
	    ''' Decimal.MinValue clears the column on Update but is written unchanged by Insert.
	    ''' </summary>
	    Public Overridable Property InterestRate() As Decimal? 
		    Get
			    Return Me._InterestRate
		    End Get
		    Set
			    Me._InterestRate = value
		    End Set
	    End Property	
	    Public Overridable Property CreatedBy() As Int32? 
		    Get
			    Return Me._CreatedBy
		    End Get
		    Set
			    Me._CreatedBy = value
		    End Set
	    End Property	
	    Public Overridable Property CreatedOn() As DateTime? 
		    Get
			    Return Me._CreatedOn
		    End Get
		    Set
			    Me._CreatedOn = value
		    End Set
	    End Property	
	    Public Overridable Property LastModifiedBy() As Int32? 
		    Get
			    Return Me._LastModifiedBy
		    End Get
		    Set
			    Me._LastModifiedBy = value
		    End Set
	    End Property	
	    Public Overridable Property LastModifiedOn() As DateTime? 
		    Get
			    Return Me._LastModifiedOn
		    End Get
		    Set
			    Me._LastModifiedOn = value
		    End Set
	    End Property	
    End Class
End Namespace
