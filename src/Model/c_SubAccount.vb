' Holds the fifteen values of one sub-account record as nullable fields, with no behaviour beyond
' storing and returning them. It is filled either field by field through the properties after the
' empty constructor, or all at once through the full constructor. No method reads one field to
' compute or check another, so the callers that fill and read it carry every rule about the
' values.
Namespace Model
 Public Class c_SubAccount
	     ''' <summary>
	     ''' Integer and date fields are Nullable, so Nothing (HasValue = False) marks a value that
	     ''' was never supplied and stays distinct from a real 0 or a default date.
	     ''' </summary>
	     Private _SubAccountId As Nullable(Of Integer)
	    Private _LoanAccountId As Nullable(Of Integer)
	    Private _SubAccountNumber As Nullable(Of Integer)
	    ''' <summary>
	    ''' Name is a plain String, so the same unset state is simply Nothing, and an empty string
	    ''' is kept as given.
	    ''' </summary>
	    Private _Name As String
	    Private _AddressId As Nullable(Of Integer)
	    Private _InstallmentAppliedFrequency As Nullable(Of Integer)
	    ''' <summary>
	    ''' SanctionAmount uses Decimal, which keeps exact base-ten amounts, so a value such as 0.1
	    ''' comes back with no binary rounding.
	    ''' </summary>
	    Private _SanctionAmount As Nullable(Of Decimal)
	    Private _SanctionDate As Nullable(Of DateTime)
	    Private _Period As Nullable(Of Integer)
	    Private _ExpiryDate As Nullable(Of DateTime)
	    Private _PassedBy As Nullable(Of Integer)
	    Private _CreatedBy As Nullable(Of Integer)
	    Private _CreatedOn As Nullable(Of DateTime)
	    Private _LastModifiedBy As Nullable(Of Integer)
	    Private _LastModifiedOn As Nullable(Of DateTime)
	    
	    ''' <summary>
	    ''' Leaves every field at Nothing, so a caller using this form must set each needed property
	    ''' itself before the object is read.
	    ''' </summary>
	    Public Sub New ()
	    End Sub
	        
		''' <summary>
		''' Arguments bind by position in the same order as the fields. Many share the type
		''' Nullable(Of Integer), so swapping two of them, say loanaccountid and subaccountid, still
		''' compiles and silently stores each in the other's field.
		''' </summary>
		Public Sub New(
			        ByVal subaccountid As Nullable(Of Integer),
			    	ByVal loanaccountid As Nullable(Of Integer),
			    	ByVal subaccountnumber As Nullable(Of Integer),
			    	ByVal name As String,
			    	ByVal addressid As Nullable(Of Integer),
			    	ByVal installmentappliedfrequency As Nullable(Of Integer),
			    	ByVal sanctionamount As Nullable(Of Decimal),
			    	ByVal sanctiondate As Nullable(Of DateTime),
			    	ByVal period As Nullable(Of Integer),
			    	ByVal expirydate As Nullable(Of DateTime),
			    	ByVal passedby As Nullable(Of Integer),
			    	ByVal createdby As Nullable(Of Integer),
			    	ByVal createdon As Nullable(Of DateTime),
			    	ByVal lastmodifiedby As Nullable(Of Integer),
			    	ByVal lastmodifiedon As Nullable(Of DateTime)
			   )
			        ' Each parameter is copied straight into its field with no range, null or
			        ' date-order check. For example, an expirydate earlier than sanctiondate is
			        ' kept exactly as passed.
			        Me._SubAccountId = subaccountid
			    	Me._LoanAccountId = loanaccountid
			    	Me._SubAccountNumber = subaccountnumber
			    	Me._Name = name
			    	Me._AddressId = addressid
			    	Me._InstallmentAppliedFrequency = installmentappliedfrequency
			    	Me._SanctionAmount = sanctionamount
			    	Me._SanctionDate = sanctiondate
			    	Me._Period = period
			    	Me._ExpiryDate = expirydate
			    	Me._PassedBy = passedby
			    	Me._CreatedBy = createdby
			    	Me._CreatedOn = createdon
			    	Me._LastModifiedBy = lastmodifiedby
			    	Me._LastModifiedOn = lastmodifiedon
			    End Sub
			
				
				
				#Region " Properties "
				    ''' <summary>
				    ''' Every property is Overridable, so a derived class may replace any getter or
				    ''' setter. Code that calls the property may therefore run different logic than
				    ''' these plain field reads and writes.
				    ''' </summary>
				    Public Overridable Property SubAccountId() As Nullable(Of Integer)
				        Get
				            Return Me._SubAccountId
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            ' Visual Basic names are case-insensitive, so the lowercase value here
				            ' is the setter's Value parameter, and the field takes whatever is
				            ' assigned, Nothing included.
				            Me._SubAccountId = value
				        End Set
				    End Property
				
				    Public Overridable Property LoanAccountId() As Nullable(Of Integer)
				        Get
				            Return Me._LoanAccountId
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._LoanAccountId = value
				        End Set
				    End Property
				
				    Public Overridable Property SubAccountNumber() As Nullable(Of Integer)
				        Get
				            Return Me._SubAccountNumber
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._SubAccountNumber = value
				        End Set
				    End Property
				
				    Public Overridable Property Name() As String
				        Get
				            Return Me._Name
				        End Get
				        Set(ByVal Value As String)
				            Me._Name = value
				        End Set
				    End Property
				
				    Public Overridable Property AddressId() As Nullable(Of Integer)
				        Get
				            Return Me._AddressId
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._AddressId = value
				        End Set
				    End Property
				
				    Public Overridable Property InstallmentAppliedFrequency() As Nullable(Of Integer)
				        Get
				            Return Me._InstallmentAppliedFrequency
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._InstallmentAppliedFrequency = value
				        End Set
				    End Property
				
				    ''' <summary>
				    ''' The setter stores negative or zero amounts unchanged; nothing here limits
				    ''' the range.
				    ''' </summary>
				    Public Overridable Property SanctionAmount() As Nullable(Of Decimal)
				        Get
				            Return Me._SanctionAmount
				        End Get
				        Set(ByVal Value As Nullable(Of Decimal))
				            Me._SanctionAmount = value
				        End Set
				    End Property
				
				    Public Overridable Property SanctionDate() As Nullable(Of DateTime)
				        Get
				            Return Me._SanctionDate
				        End Get
				        Set(ByVal Value As Nullable(Of DateTime))
				            Me._SanctionDate = value
				        End Set
				    End Property
				
				    Public Overridable Property Period() As Nullable(Of Integer)
				        Get
				            Return Me._Period
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._Period = value
				        End Set
				    End Property
				
				    ''' <summary>
				    ''' ExpiryDate is stored on its own and is never derived from SanctionDate and
				    ''' Period, so changing either of those leaves it as it was.
				    ''' </summary>
				    Public Overridable Property ExpiryDate() As Nullable(Of DateTime)
				        Get
				            Return Me._ExpiryDate
				        End Get
				        Set(ByVal Value As Nullable(Of DateTime))
				            Me._ExpiryDate = value
				        End Set
				    End Property
				
				    Public Overridable Property PassedBy() As Nullable(Of Integer)
				        Get
				            Return Me._PassedBy
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._PassedBy = value
				        End Set
				    End Property
				
				    Public Overridable Property CreatedBy() As Nullable(Of Integer)
				        Get
				            Return Me._CreatedBy
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._CreatedBy = value
				        End Set
				    End Property
				
				    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
				        Get
				            Return Me._CreatedOn
				        End Get
				        Set(ByVal Value As Nullable(Of DateTime))
				            Me._CreatedOn = value
				        End Set
				    End Property
				
				    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
				        Get
				            Return Me._LastModifiedBy
				        End Get
				        Set(ByVal Value As Nullable(Of Integer))
				            Me._LastModifiedBy = value
				        End Set
				    End Property
				
				    ''' <summary>
				    ''' The audit fields, CreatedBy through LastModifiedOn, are not stamped by the
				    ''' class itself. They change only when a caller assigns them or passes them to
				    ''' the full constructor.
				    ''' </summary>
				    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
				        Get
				            Return Me._LastModifiedOn
				        End Get
				        Set(ByVal Value As Nullable(Of DateTime))
				            Me._LastModifiedOn = value
				        End Set
				    End Property
				#End Region
				
				End Class
End Namespace
