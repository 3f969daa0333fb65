' Stands in for Enterprise Library Data (Microsoft.Practices.EnterpriseLibrary.Data), which no registry
' here serves: only the members the bank's code calls, doing their work over ADO.NET on the SQLite
' database that stands in for SQL Server (StandIn.SqlServer). Text commands are SQLite commands;
' stored-procedure commands are SQL Server client commands (Microsoft.Data.SqlClient), run by the
' procedure bodies defined in StandIn.StandIn.SqlServer.
Imports System.Configuration
Imports Microsoft.Data.SqlClient

Namespace Microsoft.Practices.EnterpriseLibrary.Data

    ''' <summary>Creates a Database for a connection string named in the configuration file.</summary>
    Public NotInheritable Class DatabaseFactory
        Private Sub New()
        End Sub

        Public Shared Function CreateDatabase(name As String) As Database
            Dim settings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(name)
            If settings Is Nothing Then
                Throw New ConfigurationErrorsException(String.Format("The connection string '{0}' is not in the configuration file.", name))
            End If
            Return New Database(settings.ConnectionString)
        End Function
    End Class

    ''' <summary>One database: builds commands and runs them, on the caller's transaction when one is given,
    ''' otherwise on a connection opened and closed for the call.</summary>
    Public Class Database
        Private ReadOnly connectionString As String

        Public Sub New(connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public Function BuildParameterName(name As String) As String
            If name.StartsWith("@") Then Return name
            Return "@" & name
        End Function

        Public Function GetSqlStringCommand(query As String) As DbCommand
            Return New SqliteCommand(StandIn.SqlServer.Translate(query))
        End Function

        Public Function GetStoredProcCommand(storedProcedureName As String) As DbCommand
            Return New SqlCommand(storedProcedureName) With {.CommandType = CommandType.StoredProcedure}
        End Function

        Public Sub AddInParameter(command As DbCommand, name As String, dbType As DbType, value As Object)
            AddParameter(command, name, dbType, ParameterDirection.Input, String.Empty, DataRowVersion.Default, value)
        End Sub

        Public Sub AddParameter(command As DbCommand, name As String, dbType As DbType, direction As ParameterDirection, sourceColumn As String, sourceVersion As DataRowVersion, value As Object)
            Dim parameter As DbParameter = command.CreateParameter()
            parameter.ParameterName = name
            parameter.DbType = dbType
            parameter.Direction = direction
            parameter.SourceColumn = sourceColumn
            parameter.SourceVersion = sourceVersion
            parameter.Value = If(value, DBNull.Value)
            command.Parameters.Add(parameter)
        End Sub

        Public Function GetParameterValue(command As DbCommand, name As String) As Object
            Return command.Parameters(BuildParameterName(name)).Value
        End Function

        Public Function ExecuteDataSet(command As DbCommand) As DataSet
            Return ExecuteDataSet(command, Nothing)
        End Function

        Public Function ExecuteDataSet(command As DbCommand, transaction As DbTransaction) As DataSet
            Return Execute(command, transaction, Function(sql) StandIn.SqlServer.ToDataSet(sql.ExecuteReader()), Function(result) result)
        End Function

        Public Function ExecuteNonQuery(command As DbCommand) As Integer
            Return ExecuteNonQuery(command, Nothing)
        End Function

        Public Function ExecuteNonQuery(command As DbCommand, transaction As DbTransaction) As Integer
            Return Execute(command, transaction, Function(sql) sql.ExecuteNonQuery(), Function(result) -1)
        End Function

        Public Function ExecuteScalar(command As DbCommand) As Object
            Return ExecuteScalar(command, Nothing)
        End Function

        Public Function ExecuteScalar(command As DbCommand, transaction As DbTransaction) As Object
            Return Execute(command, transaction, Function(sql) sql.ExecuteScalar(), Function(result) If(result.Tables.Count = 0 OrElse result.Tables(0).Rows.Count = 0, Nothing, result.Tables(0).Rows(0)(0)))
        End Function

        ''' <summary>The rows are read before the connection closes, so the reader needs no open connection.</summary>
        Public Function ExecuteReader(command As DbCommand) As IDataReader
            Return ExecuteDataSet(command).CreateDataReader()
        End Function

        ''' <summary>The code passes CommandType.Text only.</summary>
        Public Function ExecuteReader(commandType As CommandType, commandText As String) As IDataReader
            Return ExecuteReader(GetSqlStringCommand(commandText))
        End Function

        Private Function Execute(Of T)(command As DbCommand, transaction As DbTransaction, onText As Func(Of SqliteCommand, T), onProcedure As Func(Of DataSet, T)) As T
            Dim connection As SqliteConnection
            If transaction Is Nothing Then
                connection = New SqliteConnection(connectionString)
                connection.Open()
            Else
                connection = DirectCast(transaction.Connection, SqliteConnection)
            End If
            Try
                Dim sql As SqliteCommand = If(TryCast(command, SqliteCommand), connection.CreateCommand())
                sql.Connection = connection
                sql.Transaction = DirectCast(transaction, SqliteTransaction)
                If command.CommandType <> CommandType.StoredProcedure Then Return onText(sql)
                Return onProcedure(StandIn.SqlServer.RunProcedure(command, sql))
            Finally
                If transaction Is Nothing Then connection.Dispose()
            End Try
        End Function
    End Class

End Namespace
