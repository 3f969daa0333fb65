Namespace Model

''' <summary>
''' Holds one record with a nullable key, a description and a nullable render flag. The full
''' constructor sets all three at once, and the Nullable fields let "not set" differ from 0 or
''' False.
''' </summary>
Public Class b_CustRptSessionObjects
    Private _CustRptSessionObjId As Nullable(Of Integer)
    Private _Description As String
    Private _IsRender As Nullable(Of Boolean)
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Values are stored as passed, including Nothing, and are not checked.
    ''' </summary>
    Public Sub New(ByVal custrptsessionobjid As Nullable(Of Integer), ByVal description As String, ByVal isrender As Nullable(Of Boolean))
        Me._CustRptSessionObjId = custrptsessionobjid
        Me._Description = description
        Me._IsRender = isrender
    End Sub
    Public Overridable Property CustRptSessionObjId() As Nullable(Of Integer)
        Get
            Return _CustRptSessionObjId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CustRptSessionObjId = Value
        End Set
    End Property
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property
    Public Overridable Property IsRender() As Nullable(Of Boolean)
        Get
            Return _IsRender
        End Get
        Set(ByVal Value As Nullable(Of Boolean))
            _IsRender = Value
        End Set
    End Property
End Class

End Namespace
