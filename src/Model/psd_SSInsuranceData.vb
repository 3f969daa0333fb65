Imports System
Imports System.Data.SqlClient

Namespace Model
''' <summary>
''' Holds one record as five nullable values; every property is Overridable and its getter and
''' setter read or write the backing field directly, with no checks, so any value, including
''' Nothing, is accepted.
''' </summary>
Public Class psd_SSInsuranceData
    Inherits AdEntity

    ''' <summary>
    ''' Nullable, so an unset id stays distinct from zero; it is Nothing until assigned.
    ''' </summary>
    Private _SSInsuranceDataId As Nullable(Of Integer)
    Private _BankId As Nullable(Of Integer)
    Private _SSInsuranceConfigId As Nullable(Of Integer)
    Private _AnalysisDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Stored as plain text with no parsing or format check; it may be Nothing.
    ''' </summary>
    Private _DataValue As String

    ''' <summary>
    ''' Leaves all five fields Nothing, so callers can fill the properties one at a time.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field without validation; passing Nothing for any
    ''' argument leaves that field unset.
    ''' </summary>
    Public Sub New(ByVal ssinsurancedataid As Integer?, ByVal bankid As Integer?, ByVal ssinsuranceconfigid As Integer?, ByVal analysisdate As DateTime?, ByVal datavalue As String)
        _SSInsuranceDataId = ssinsurancedataid
        _BankId = bankid
        _SSInsuranceConfigId = ssinsuranceconfigid
        _AnalysisDate = analysisdate
        _DataValue = datavalue
    End Sub

    Public Overridable Property SSInsuranceDataId() As Nullable(Of Integer)
        Get
            Return _SSInsuranceDataId
        End Get

        Set(ByVal value As Nullable(Of Integer))
            _SSInsuranceDataId = value
        End Set
    End Property

    Public Overridable Property BankId() As Nullable(Of Integer)
        Get
            Return _BankId
        End Get

        Set(ByVal value As Nullable(Of Integer))
            _BankId = value
        End Set
    End Property

    Public Overridable Property SSInsuranceConfigId() As Nullable(Of Integer)
        Get
            Return _SSInsuranceConfigId
        End Get

        Set(ByVal value As Nullable(Of Integer))
            _SSInsuranceConfigId = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing means no date; the setter stores the value unchanged, including any time part.
    ''' </summary>
    Public Overridable Property AnalysisDate() As Nullable(Of DateTime)
        Get
            Return _AnalysisDate
        End Get

        Set(ByVal value As Nullable(Of DateTime))
            _AnalysisDate = value
        End Set
    End Property

    Public Overridable Property DataValue() As String
        Get
            Return _DataValue
        End Get

        Set(ByVal value As String)
            _DataValue = value
        End Set
    End Property

End Class
End Namespace
