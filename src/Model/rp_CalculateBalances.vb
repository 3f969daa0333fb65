Imports System
Imports System.Xml.Serialization

Namespace Model
''' <summary>
''' Holds one rp_CalculateBalances row: a nullable CalBalId key plus Code and BalanceType strings,
''' and rp_CalculateBalancesDalc's reflection-based conversions treat these property names as column
''' names.
''' </summary>
Public Class rp_CalculateBalances

#Region "Constructors"
    Public Sub New()
    End Sub
    Public Sub New(ByVal calbalid As System.Nullable(Of Integer), _
                ByVal code As String, _
                ByVal balancetype As String)
        _CalBalId = calbalid
        _Code = code
        _BalanceType = balancetype
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' CalBalId is Nullable so an object built for Insert can have no key; Insert hands back the
    ''' new identity separately rather than setting it here.
    ''' </summary>
    Private _CalBalId As Nullable(Of Integer)
    Public Overridable Property CalBalId() As System.Nullable(Of Integer)
        Get
            Return _CalBalId
        End Get
        Set(value As System.Nullable(Of Integer))
            _CalBalId = value
        End Set
    End Property
    Private _Code As String
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
        End Set
    End Property
    Private _BalanceType As String
    Public Overridable Property BalanceType() As String
        Get
            Return _BalanceType
        End Get
        Set(value As String)
            _BalanceType = value
        End Set
    End Property
#End Region

End Class
End Namespace
