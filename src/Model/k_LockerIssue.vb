' Holds one locker issue record as a plain in-memory object: nineteen private fields, each exposed
' through a matching public property and optionally filled all at once by the full constructor. No
' method checks or derives anything, so whatever a caller stores is returned unchanged. Every
' value type is Nullable, so "not set" stays distinct from zero, False or the minimum date.
' Callers may build an empty instance and fill it through the properties, or pass every value to
' the full constructor; neither path needs any further call before use.
Imports System
Namespace Model
''' <summary>
''' No equality, validation or persistence logic lives here, so two instances with identical values
''' are still different references under the default reference equality.
''' </summary>
Public Class k_LockerIssue
        
        ''' <summary>
        ''' Backing fields start as Nothing (HasValue = False) until a constructor or setter assigns
        ''' them; a later read of .Value on an unset field throws InvalidOperationException.
        ''' </summary>
        Private _LockerIssueId As System.Nullable(Of Int32)
        
        Private _LockerEntryId As System.Nullable(Of Int32)
        
        Private _AccountId As System.Nullable(Of Int32)
        
        ''' <summary>
        ''' Nothing in this type requires this date to precede Expirydate, so an expiry earlier than
        ''' the allotment is stored as given.
        ''' </summary>
        Private _AllotedDate As System.Nullable(Of System.DateTime)
        
        Private _Expirydate As System.Nullable(Of System.DateTime)
        
        ''' <summary>
        ''' Decimal keeps the amount exact, so 0.1D + 0.2D yields exactly 0.3D where Double would
        ''' not.
        ''' </summary>
        Private _ServiceTax As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Reference-type strings need no Nullable wrapper; both stay Nothing under the
        ''' parameterless constructor.
        ''' </summary>
        Private _Remarks As String
        
        Private _mode As String
        
        Private _RenewalStatus As System.Nullable(Of Boolean)
        
        Private _CreatedBy As System.Nullable(Of Int32)
        
        Private _CreatedOn As System.Nullable(Of System.DateTime)
        
        Private _LastModifyBy As System.Nullable(Of Int32)
        
        Private _LastModifiedOn As System.Nullable(Of System.DateTime)
        
        Private _RenewalDate As System.Nullable(Of System.DateTime)
        
        Private _Passflag As System.Nullable(Of Boolean)
        
        Private _PassBy As System.Nullable(Of Int32)
        
        Private _EnterBy As System.Nullable(Of Int32)
        
        ''' <summary>
        ''' The debit and credit ledger ids are independent values; nothing here stops both from
        ''' holding the same id or one being set without the other.
        ''' </summary>
        Private _Debit_Ledgerid As System.Nullable(Of Int32)
        
        Private _Credit_Ledgerid As System.Nullable(Of Int32)
        
        ''' <summary>
        ''' Leaves all nineteen fields unset, which suits code that fills the object property by
        ''' property.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        ''' <summary>
        ''' Parameters map to fields strictly by position. Eleven share the type Nullable(Of Int32),
        ''' so swapping, for example, createdby and lastmodifyby still compiles and silently stores
        ''' each id in the other's field. A plain Integer argument widens implicitly, so passing 5
        ''' stores a Nullable with HasValue = True and Value = 5.
        ''' </summary>
        Public Sub New(ByVal lockerissueid As System.Nullable(Of Int32), ByVal lockerentryid As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal alloteddate As System.Nullable(Of System.DateTime), ByVal expirydate As System.Nullable(Of System.DateTime), ByVal servicetax As System.Nullable(Of Decimal), ByVal remarks As String, ByVal mode As String, ByVal renewalstatus As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifyby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime), ByVal renewaldate As System.Nullable(Of System.DateTime), ByVal passflag As System.Nullable(Of Boolean), ByVal passby As System.Nullable(Of Int32), ByVal enterby As System.Nullable(Of Int32), ByVal debit_ledgerid As System.Nullable(Of Int32), ByVal credit_ledgerid As System.Nullable(Of Int32))
            MyBase.New
            ' Assigns fields directly rather than through the Overridable properties, so an
            ' override in a derived class does not run during construction.
            Me._LockerIssueId = lockerissueid
            Me._LockerEntryId = lockerentryid
            Me._AccountId = accountid
            Me._AllotedDate = alloteddate
            Me._Expirydate = expirydate
            Me._ServiceTax = servicetax
            Me._Remarks = remarks
            Me._mode = mode
            Me._RenewalStatus = renewalstatus
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
            Me._RenewalDate = renewaldate
            Me._Passflag = passflag
            Me._PassBy = passby
            Me._EnterBy = enterby
            Me._Debit_Ledgerid = debit_ledgerid
            Me._Credit_Ledgerid = credit_ledgerid
        End Sub
        ''' <summary>
        ''' Every property is Overridable, so a derived class can replace any getter or setter; code
        ''' that must see the raw stored value should not assume the base accessor runs.
        ''' </summary>
        Public Overridable Property LockerIssueId As System.Nullable(Of Int32)
            Get
                Return Me._LockerIssueId
            End Get
            Set
                Me._LockerIssueId = value
            End Set
        End Property
        Public Overridable Property LockerEntryId As System.Nullable(Of Int32)
            Get
                Return Me._LockerEntryId
            End Get
            Set
                Me._LockerEntryId = value
            End Set
        End Property
        Public Overridable Property AccountId As System.Nullable(Of Int32)
            Get
                Return Me._AccountId
            End Get
            Set
                Me._AccountId = value
            End Set
        End Property
        ''' <summary>
        ''' Stores the full DateTime including its time part; nothing here truncates it to a
        ''' calendar day.
        ''' </summary>
        Public Overridable Property AllotedDate As System.Nullable(Of System.DateTime)
            Get
                Return Me._AllotedDate
            End Get
            Set
                Me._AllotedDate = value
            End Set
        End Property
        Public Overridable Property Expirydate As System.Nullable(Of System.DateTime)
            Get
                Return Me._Expirydate
            End Get
            Set
                Me._Expirydate = value
            End Set
        End Property
        ''' <summary>
        ''' A Nothing value here differs from a stored 0D, and code reading it must check HasValue
        ''' before using Value.
        ''' </summary>
        Public Overridable Property ServiceTax As System.Nullable(Of Decimal)
            Get
                Return Me._ServiceTax
            End Get
            Set
                Me._ServiceTax = value
            End Set
        End Property
        Public Overridable Property Remarks As String
            Get
                Return Me._Remarks
            End Get
            Set
                Me._Remarks = value
            End Set
        End Property
        ''' <summary>
        ''' Lowercase name kept as declared; code that binds to properties by name must use this
        ''' exact spelling.
        ''' </summary>
        Public Overridable Property mode As String
            Get
                Return Me._mode
            End Get
            Set
                Me._mode = value
            End Set
        End Property
        Public Overridable Property RenewalStatus As System.Nullable(Of Boolean)
            Get
                Return Me._RenewalStatus
            End Get
            Set
                Me._RenewalStatus = value
            End Set
        End Property
        Public Overridable Property CreatedBy As System.Nullable(Of Int32)
            Get
                Return Me._CreatedBy
            End Get
            Set
                Me._CreatedBy = value
            End Set
        End Property
        Public Overridable Property CreatedOn As System.Nullable(Of System.DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set
                Me._CreatedOn = value
            End Set
        End Property
        Public Overridable Property LastModifyBy As System.Nullable(Of Int32)
            Get
                Return Me._LastModifyBy
            End Get
            Set
                Me._LastModifyBy = value
            End Set
        End Property
        Public Overridable Property LastModifiedOn As System.Nullable(Of System.DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set
                Me._LastModifiedOn = value
            End Set
        End Property
        Public Overridable Property RenewalDate As System.Nullable(Of System.DateTime)
            Get
                Return Me._RenewalDate
            End Get
            Set
                Me._RenewalDate = value
            End Set
        End Property
        ''' <summary>
        ''' Three states are possible: True, False, and unset (Nothing), and the setter accepts all
        ''' three.
        ''' </summary>
        Public Overridable Property Passflag As System.Nullable(Of Boolean)
            Get
                Return Me._Passflag
            End Get
            Set
                Me._Passflag = value
            End Set
        End Property
        Public Overridable Property PassBy As System.Nullable(Of Int32)
            Get
                Return Me._PassBy
            End Get
            Set
                Me._PassBy = value
            End Set
        End Property
        Public Overridable Property EnterBy As System.Nullable(Of Int32)
            Get
                Return Me._EnterBy
            End Get
            Set
                Me._EnterBy = value
            End Set
        End Property
        Public Overridable Property Debit_Ledgerid As System.Nullable(Of Int32)
            Get
                Return Me._Debit_Ledgerid
            End Get
            Set
                Me._Debit_Ledgerid = value
            End Set
        End Property
        ''' <summary>
        ''' Last of the nineteen properties; it follows the same pattern as the rest, a direct read
        ''' and write of its backing field with no side effects.
        ''' </summary>
        Public Overridable Property Credit_Ledgerid As System.Nullable(Of Int32)
            Get
                Return Me._Credit_Ledgerid
            End Get
            Set
                Me._Credit_Ledgerid = value
            End Set
        End Property
    End Class
End Namespace
