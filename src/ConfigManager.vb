Imports System.Configuration

Namespace Global.Pelravia.Practices.EnterpriseLibrary.Data

    ''' <summary>
    ''' The defaults the data access code takes from the configuration file's appSettings: the name of the
    ''' connection string used when a call names none, and the command timeout in seconds.
    ''' </summary>
    Public NotInheritable Class ConfigManager
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property ConnectionStringName As String
            Get
                Return ConfigurationManager.AppSettings("ConnectionStringName")
            End Get
        End Property

        Public Shared ReadOnly Property CommandTimeOut As Integer
            Get
                Return CInt(ConfigurationManager.AppSettings("CommandTimeOut"))
            End Get
        End Property
    End Class

End Namespace
