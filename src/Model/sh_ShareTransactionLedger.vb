Imports System
Imports System.Xml.Serialization
Namespace Model
''' <summary>
''' Plain data holder for one share transaction ledger entry, with no validation or behaviour beyond
''' storing values. Numeric and date fields are Nullable, so an unset value stays distinct from 0 or
''' DateTime.MinValue; string fields stay Nothing until assigned.
''' </summary>
Public Class sh_ShareTransactionLedger
	
#Region "Variables and Properties"

	''' <summary>
	''' Backing fields are written only through their properties or directly by the full
	''' constructor.
	''' </summary>
	private _ShareTransactionId As System.Nullable(Of Integer)
	Private _MemberId As System.Nullable(Of Integer)
	Private _TransactionDate As System.Nullable(Of DateTime)
	Private _CertificateNo As System.Nullable(Of Integer)
	Private _CertificateDate As System.Nullable(Of DateTime)
	''' <summary>
	''' Nothing here ties DistFromNo, DistUptoNo and TotalShare together, so any consistency check
	''' between them has to happen in calling code.
	''' </summary>
	Private _DistFromNo As System.Nullable(Of Integer)
	Private _DistUptoNo As System.Nullable(Of Integer)
	Private _TotalShare As System.Nullable(Of Integer)
	''' <summary>
	''' Balance uses Decimal, which keeps base-ten amounts exact, unlike Double.
	''' </summary>
	Private _Balance As System.Nullable(Of Decimal)
	Private _TrType As String
	Private _Mode As String
	Private _ResolNo As System.Nullable(Of Integer)
	Private _ResolDate As System.Nullable(Of DateTime)
	Private _UserId As System.Nullable(Of Integer)
	Private _EnteredBy As System.Nullable(Of Integer)
	Private _Passedby As System.Nullable(Of Integer)
	Private _TransactionFlag As String
	
	
    ''' <summary>
    ''' Every property is Overridable and only returns or stores its backing field, so a subclass
    ''' can add checks or change tracking in an override.
    ''' </summary>
    Public Overridable Property ShareTransactionId() As System.Nullable(Of Integer)
        Get
            Return _ShareTransactionId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ShareTransactionId = Value
        End Set
    End Property

	Public Overridable Property MemberId() As System.Nullable(Of Integer)
		Get
			Return _MemberId
		End Get
		Set(value As System.Nullable(Of Integer))
			_MemberId = value
		End Set
	End Property

	Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
		Get
			Return _TransactionDate
		End Get
		Set(value As System.Nullable(Of DateTime))
			_TransactionDate = value
		End Set
	End Property

	Public Overridable Property CertificateNo() As System.Nullable(Of Integer)
		Get
			Return _CertificateNo
		End Get
		Set(value As System.Nullable(Of Integer))
			_CertificateNo = value
		End Set
	End Property

	Public Overridable Property CertificateDate() As System.Nullable(Of DateTime)
		Get
			Return _CertificateDate
		End Get
		Set(value As System.Nullable(Of DateTime))
			_CertificateDate = value
		End Set
	End Property

	Public Overridable Property DistFromNo() As System.Nullable(Of Integer)
		Get
			Return _DistFromNo
		End Get
		Set(value As System.Nullable(Of Integer))
			_DistFromNo = value
		End Set
	End Property

	Public Overridable Property DistUptoNo() As System.Nullable(Of Integer)
		Get
			Return _DistUptoNo
		End Get
		Set(value As System.Nullable(Of Integer))
			_DistUptoNo = value
		End Set
	End Property

	Public Overridable Property TotalShare() As System.Nullable(Of Integer)
		Get
			Return _TotalShare
		End Get
		Set(value As System.Nullable(Of Integer))
			_TotalShare = value
		End Set
	End Property

	Public Overridable Property Balance() As System.Nullable(Of Decimal)
		Get
			Return _Balance
		End Get
		Set(value As System.Nullable(Of Decimal))
			_Balance = value
		End Set
	End Property

	Public Overridable Property TrType() As String
		Get
			Return _TrType
		End Get
		Set(value As String)
			_TrType = value
		End Set
	End Property

	''' <summary>
	''' The brackets make the compiler treat Mode purely as an identifier; callers still use it as
	''' Mode.
	''' </summary>
	Public Overridable Property [Mode]() As String
		Get
			Return _Mode
		End Get
		Set(value As String)
			_Mode = value
		End Set
	End Property

	Public Overridable Property ResolNo() As System.Nullable(Of Integer)
		Get
			Return _ResolNo
		End Get
		Set(value As System.Nullable(Of Integer))
			_ResolNo = value
		End Set
	End Property

	Public Overridable Property ResolDate() As System.Nullable(Of DateTime)
		Get
			Return _ResolDate
		End Get
		Set(value As System.Nullable(Of DateTime))
			_ResolDate = value
		End Set
	End Property

	Public Overridable Property UserId() As System.Nullable(Of Integer)
		Get
			Return _UserId
		End Get
		Set(value As System.Nullable(Of Integer))
			_UserId = value
		End Set
	End Property

	Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
		Get
			Return _EnteredBy
		End Get
		Set(value As System.Nullable(Of Integer))
			_EnteredBy = value
		End Set
	End Property

	Public Overridable Property Passedby() As System.Nullable(Of Integer)
		Get
			Return _Passedby
		End Get
		Set(value As System.Nullable(Of Integer))
			_Passedby = value
		End Set
	End Property

	Public Overridable Property TransactionFlag() As String
		Get
			Return _TransactionFlag
		End Get
		Set(value As String)
			_TransactionFlag = value
		End Set
	End Property

#End Region

#Region "Constructors"

	''' <summary>
	''' Initializes a new instance of the Pelravia.Bank.Model.sh_ShareTransactionLedger class.
	''' </summary>
	Public Sub New()
	End Sub
	
    ''' <summary>
    '''  Initializes a new instance of the Pelravia.Bank.Model.sh_ShareTransactionLedger class.
    ''' </summary>
	Public Sub New(sharetransactionid As System.Nullable(Of Integer), memberid As System.Nullable(Of Integer),transactiondate As System.Nullable(Of DateTime),certificateno As System.Nullable(Of Integer),certificatedate As System.Nullable(Of DateTime),distfromno As System.Nullable(Of Integer),distuptono As System.Nullable(Of Integer),totalshare As System.Nullable(Of Integer),balance As System.Nullable(Of Decimal),trtype As String,mode As String,resolno As System.Nullable(Of Integer),resoldate As System.Nullable(Of DateTime),userid As System.Nullable(Of Integer),enteredby As System.Nullable(Of Integer),passedby As System.Nullable(Of Integer),transactionflag As String)
        ' The constructor writes backing fields directly rather than through the Overridable
        ' properties, so setter overrides in a subclass do not run for these values. Its seventeen
        ' arguments map by position in field order, so swapping two Integer? arguments such as
        ' DistFromNo and DistUptoNo still compiles.
        Me._ShareTransactionId = sharetransactionid
		Me._MemberId = memberid
		Me._TransactionDate = transactiondate
		Me._CertificateNo = certificateno
		Me._CertificateDate = certificatedate
		Me._DistFromNo = distfromno
		Me._DistUptoNo = distuptono
		Me._TotalShare = totalshare
		Me._Balance = balance
		Me._TrType = trtype
		Me._Mode = mode
		Me._ResolNo = resolno
		Me._ResolDate = resoldate
		Me._UserId = userid
		Me._EnteredBy = enteredby
		Me._Passedby = passedby
		Me._TransactionFlag = transactionflag
	End Sub

#End Region

End Class
End Namespace
