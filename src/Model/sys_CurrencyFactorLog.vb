' Holds one currency factor log record as a serializable entity: an id, a currency code, a
' FromDate and ToDate, and a deposit and a WithdrawlFactor. Each value sits in a private field,
' and an overridable property reads and writes it unchanged, with no validation or shared logic.
Imports System.Data.SqlTypes
Imports Pelravia.Bank.Model
Imports AdDataAccessComponent

Namespace Model

    ''' <summary>
    ''' The Serializable attribute makes the runtime serialize the private fields below, so renaming
    ''' or retyping a field changes the serialized form.
    ''' </summary>
    <Serializable()> _
    Public Class sys_CurrencyFactorLog
        Inherits AdEntity

#Region " Variables Declaration "
        ''' <summary>
        ''' Nullable value types let an unset id, date or factor stay Nothing rather than becoming
        ''' zero or DateTime.MinValue; _CurrencyCode, a String, is Nothing by default.
        ''' </summary>
        Private _CurrencyFactorLogId As Nullable(Of Int32)
        Private _CurrencyCode As String
        Private _FromDate As Nullable(Of DateTime)
        Private _ToDate As Nullable(Of DateTime)
        Private _depositFactor As Nullable(Of Decimal)
        Private _WithdrawlFactor As Nullable(Of Decimal)
#End Region

#Region " Constructors "
        ''' <summary>
        ''' Leaves every field Nothing, so callers fill in values through the properties afterwards.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Stores each argument in its field as given; passing Nothing leaves that field unset.
        ''' </summary>
        Public Sub New(ByVal currencyfactorlogid As Nullable(Of Int32), ByVal currencycode As String, ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal depositfactor As Nullable(Of Decimal), ByVal withdrawlfactor As Nullable(Of Decimal))
            _CurrencyFactorLogId = currencyfactorlogid
            _CurrencyCode = currencycode
            _FromDate = fromdate
            _ToDate = todate
            _depositFactor = depositfactor
            _WithdrawlFactor = withdrawlfactor
        End Sub

#End Region

#Region " Public Properties "


        ''' <summary>
        ''' Gets or sets the CurrencyFactorLogId.
        ''' </summary>
        Public Overridable Property CurrencyFactorLogId() As Nullable(Of Int32)
            Get
                Return _CurrencyFactorLogId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CurrencyFactorLogId = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the CurrencyCode.
        ''' </summary>
        Public Overridable Property CurrencyCode() As String
            Get
                Return _CurrencyCode
            End Get
            Set(ByVal value As String)
                _CurrencyCode = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the FromDate.
        ''' </summary>
        Public Overridable Property FromDate() As Nullable(Of DateTime)
            Get
                ' FromDate and ToDate are separate fields; setting one never reads or adjusts the
                ' other, so no ordering between them is enforced here.
                Return _FromDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _FromDate = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the ToDate.
        ''' </summary>
        Public Overridable Property ToDate() As Nullable(Of DateTime)
            Get
                Return _ToDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ToDate = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the depositFactor.
        ''' </summary>
        Public Overridable Property depositFactor() As Nullable(Of Decimal)
            Get
                ' Both factors are Decimal, so assigned values are kept exactly rather than
                ' rounded as binary floating point would be.
                Return _depositFactor
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _depositFactor = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the WithdrawlFactor.
        ''' </summary>
        Public Overridable Property WithdrawlFactor() As Nullable(Of Decimal)
            Get
                Return _WithdrawlFactor
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _WithdrawlFactor = value
            End Set
        End Property
#End Region

    End Class

End Namespace
