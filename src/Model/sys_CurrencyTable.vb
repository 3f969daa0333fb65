Imports Microsoft.VisualBasic
Imports System
Namespace Model
''' <summary>
''' Holds one currency row: a code, the country fields, symbol text in two forms, the deposit and
''' withdrawal factors, and when the factors were last updated. Each value lives in a private field
''' behind a property, and the class inherits AdEntity.
''' </summary>
Public Class sys_CurrencyTable
    Inherits AdEntity
	
	''' <summary>
	''' The string fields default to Nothing until they are set, either by a property or by the full
	''' constructor.
	''' </summary>
	Private _CurrencyCode As String
	Private _CountryCode As String
	Private _Country As String
	Private _Symbol As String
	Private _UnicodeHex As String
	Private _UnicodeDecimal As String
	''' <summary>
	''' These three fields are Nullable, so a missing timestamp or factor is Nothing rather than
	''' DateTime.MinValue or zero.
	''' </summary>
	Private _LastFactorUpdated As Nullable(Of DateTime)
	Private _depositFactor As Nullable(Of decimal)
	Private _WithdrawlFactor As Nullable(Of decimal)

    ''' <summary>
    ''' Creates an instance with every field left at Nothing, to be filled later through the
    ''' properties.
    ''' </summary>
    Public Sub New()
    End Sub

	''' <summary>
	''' Copies each argument into its field in parameter order, with no validation. Nothing is
	''' accepted for every value.
	''' </summary>
	Public Sub New(currencycode As String, countrycode As String, country As String, symbol As String, unicodehex As String, unicodedecimal As String, lastfactorupdated As Nullable(Of DateTime), depositfactor As Nullable(Of decimal), withdrawlfactor As Nullable(Of decimal))
		_CurrencyCode = currencycode
		_CountryCode = countrycode
		_Country = country
		_Symbol = symbol
		_UnicodeHex = unicodehex
		_UnicodeDecimal = unicodedecimal
		_LastFactorUpdated = lastfactorupdated
		_depositFactor = depositfactor
		_WithdrawlFactor = withdrawlfactor
	End Sub


    ''' <summary>
    ''' The properties are Overridable and store values without checks or conversion, so each getter
    ''' returns exactly what was last set.
    ''' </summary>
    Public Overridable Property CurrencyCode As String
		Get
			Return _CurrencyCode
		End Get
		Set(value As String)
			_CurrencyCode = value
		End Set
	End Property
    
	
    Public Overridable Property CountryCode As String
		Get
			Return _CountryCode
		End Get
		Set(value As String)
			_CountryCode = value
		End Set
	End Property
    
	
    Public Overridable Property Country As String
		Get
			Return _Country
		End Get
		Set(value As String)
			_Country = value
		End Set
	End Property
    
	
    Public Overridable Property Symbol As String
		Get
			Return _Symbol
		End Get
		Set(value As String)
			_Symbol = value
		End Set
	End Property
    
	
    Public Overridable Property UnicodeHex As String
		Get
			Return _UnicodeHex
		End Get
		Set(value As String)
			_UnicodeHex = value
		End Set
	End Property
    
	
    Public Overridable Property UnicodeDecimal As String
		Get
			Return _UnicodeDecimal
		End Get
		Set(value As String)
			_UnicodeDecimal = value
		End Set
	End Property
    
	
    ''' <summary>
    ''' Nothing here means no update time has been recorded.
    ''' </summary>
    Public Overridable Property LastFactorUpdated As Nullable(Of DateTime)
		Get
			Return _LastFactorUpdated
		End Get
		Set(value As Nullable(Of DateTime))
			_LastFactorUpdated = value
		End Set
	End Property
    
	
    ''' <summary>
    ''' The factors keep the Nullable type, so they can hold Nothing as well as any decimal.
    ''' </summary>
    Public Overridable Property depositFactor As Nullable(Of decimal)
		Get
			Return _depositFactor
		End Get
		Set(value As Nullable(Of decimal))
			_depositFactor = value
		End Set
	End Property
    
	
    Public Overridable Property WithdrawlFactor As Nullable(Of decimal)
		Get
			Return _WithdrawlFactor
		End Get
		Set(value As Nullable(Of decimal))
			_WithdrawlFactor = value
		End Set
	End Property
    
End Class
End Namespace
