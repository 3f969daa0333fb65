' Wraps six stored procedures with typed static calls that return a DataSet. Each procedure gets a
' family of overloads; the shorter ones forward to the six- or seven-argument form, passing
' Nothing for the transaction and/or connection name. That form resolves a Database, builds the
' command and its parameters, runs it with or without the caller's transaction, and copies
' non-null output parameters back into the ByRef arguments. No state is kept between calls, and
' each call builds a fresh command from the connection name and the command timeout that
' ConfigManager supplies.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql



Partial Public Class SqlStoredProcedureExecutor
    ' Methods
    Public Shared Function Pr_b_GetSBQAttachedDocument(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passing Nothing for both transaction and connectionStringName gives a standalone call on
        ' the configured default connection, because the full overload treats a null name as empty
        ' and runs without a transaction.
        Return Pr_b_GetSBQAttachedDocument(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQAttachedDocument(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A non-empty connectionStringName is used in place of the configured default; an empty
        ' string still falls back to the default, since the check is String.IsNullOrEmpty.
        Return Pr_b_GetSBQAttachedDocument(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function Pr_b_GetSBQAttachedDocument(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The transaction is passed through while the connection name stays Nothing, so the
        ' command runs on the transaction's connection and the Finally block leaves that
        ' connection open for the caller to commit or roll back.
        Return Pr_b_GetSBQAttachedDocument(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The other overloads of this procedure reach this one. Inputs travel as parameters, the
    ''' stored procedure fills the result sets and output parameters, and the ByRef arguments are
    ''' overwritten only when a non-null value comes back. Callers read return_value, return_query
    ''' and error only after this returns, because they are assigned only after the data set has
    ''' been filled.
    ''' </summary>
    Public Shared Function Pr_b_GetSBQAttachedDocument(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim inst As Database
        ' Nothing and "" both select ConfigManager.ConnectionStringName, so no caller can ask for
        ' an unnamed connection string.
        If String.IsNullOrEmpty(connectionStringName) Then
            inst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            inst = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand makes a command of type StoredProcedure, so the text must be the
        ' procedure name exactly as the database knows it.
        Dim cmd As DbCommand = inst.GetStoredProcCommand("Pr_b_GetSBQAttachedDocument")
        ' For a ReturnValue parameter the value given here is not sent to the server; the slot
        ' only receives the integer from the procedure's RETURN statement once execution ends.
        inst.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        inst.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' ADO.NET needs an explicit size on a variable-length output parameter. With 4000 set, a
        ' value longer than 4000 characters comes back cut to 4000 rather than raising an error.
        cmd.Parameters("@Return_Query").Size = 4000
        inst.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gets the same 4000-character limit as @Return_Query, for the same reason, because @error
        ' is also InputOutput and the procedure can write text back into it.
        cmd.Parameters("@error").Size = 4000
        ' The HasValue branch sends True or False as a bit (1 or 0). An empty Nullable sends an
        ' explicit NULL, which the procedure receives instead of any default it declares for
        ' @debug.
        If debug.HasValue Then
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration on every call. Each call builds a new command,
            ' so nothing here changes the timeout of another call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnObj As DataSet
            ' Without a transaction, Enterprise Library supplies the connection itself. With one,
            ' the command must join that transaction's connection, or the server would reject a
            ' command whose connection has a pending local transaction.
            If (transaction Is Nothing) Then
                returnObj = inst.ExecuteDataSet(cmd)
            Else
                returnObj = inst.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read after ExecuteDataSet, once all result sets have
            ' been consumed, because the server sends them only after the last result. Reading
            ' them earlier would yield no value.
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                ' The DBNull test comes first because CType cannot turn DBNull into Nullable(Of
                ' Integer). If the procedure ends with RETURN 5, return_value becomes 5; a NULL
                ' leaves the caller's value untouched.
                return_value = CType(inst.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' When the procedure leaves @Return_Query as NULL, return_query keeps whatever the
            ' caller passed in. Because the parameter is InputOutput, an unchanged input value
            ' simply comes back as itself.
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CStr(inst.GetParameterValue(cmd, "@Return_Query"))
            End If
            ' @error follows the same rule: a NULL keeps the caller's string, and any other value
            ' replaces it as text up to 4000 characters.
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(inst.GetParameterValue(cmd, "@error"))
            End If
            ' The DataSet holds one table per result set the procedure returned, in order. An
            ' empty DataSet means the procedure selected nothing.
            Return returnObj
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure. The connection is closed only when this method owns
            ' it, meaning no transaction and an open connection. A caller's transaction connection
            ' is never closed here, so a later commit or rollback can still use it.
            If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function Pr_b_GetSBQDocumentsName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This short overload targets the default connection with no transaction, like its
        ' counterparts for the other procedures.
        Return Pr_b_GetSBQDocumentsName(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQDocumentsName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSBQDocumentsName(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function Pr_b_GetSBQDocumentsName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_b_GetSBQDocumentsName(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQDocumentsName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim inst As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            inst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            inst = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = inst.GetStoredProcCommand("Pr_b_GetSBQDocumentsName")
        inst.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        inst.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        inst.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' debug = Nothing sends NULL and debug = True sends 1, so a caller wanting the procedure's
        ' own default behaviour must still choose one of these.
        If debug.HasValue Then
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnObj As DataSet
            ' As elsewhere in this file, the transaction decides which connection runs the command
            ' and whether the Finally block may close it.
            If (transaction Is Nothing) Then
                returnObj = inst.ExecuteDataSet(cmd)
            Else
                returnObj = inst.ExecuteDataSet(cmd, transaction)
            End If
            ' These values are read only after the fill so that they hold what the procedure
            ' finally set; a DBNull keeps the caller's prior value.
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(inst.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CStr(inst.GetParameterValue(cmd, "@Return_Query"))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(inst.GetParameterValue(cmd, "@error"))
            End If
            Return returnObj
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open, while a connection this method
            ' opened for itself is closed if it is still open.
            If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportColumns(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This short overload forwards with no transaction and the configured connection.
        Return Pr_b_GetSBQTempletReportColumns(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportColumns(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSBQTempletReportColumns(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportColumns(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_b_GetSBQTempletReportColumns(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportColumns(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim inst As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            inst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            inst = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = inst.GetStoredProcCommand("Pr_b_GetSBQTempletReportColumns")
        inst.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        inst.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Uses the same 4000-character output limit, so a longer generated query or message is cut
        ' at 4000 characters.
        cmd.Parameters("@Return_Query").Size = 4000
        inst.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnObj As DataSet
            ' Choosing the overload by transaction keeps this call inside the caller's unit of
            ' work when one is given.
            If (transaction Is Nothing) Then
                returnObj = inst.ExecuteDataSet(cmd)
            Else
                returnObj = inst.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(inst.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CStr(inst.GetParameterValue(cmd, "@Return_Query"))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(inst.GetParameterValue(cmd, "@error"))
            End If
            Return returnObj
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only for standalone calls, as in the other wrappers.
            If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportHeader(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This short overload forwards with no transaction and the configured connection.
        Return Pr_b_GetSBQTempletReportHeader(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportHeader(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSBQTempletReportHeader(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportHeader(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_b_GetSBQTempletReportHeader(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Follows the same pattern for Pr_b_GetSBQTempletReportHeader. It builds parameters, executes,
    ''' copies back only non-null outputs and closes only a connection it owns.
    ''' </summary>
    Public Shared Function Pr_b_GetSBQTempletReportHeader(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim inst As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            inst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            inst = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = inst.GetStoredProcCommand("Pr_b_GetSBQTempletReportHeader")
        inst.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        inst.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        inst.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' The tri-state debug maps to 1, 0 or NULL, matching the other wrappers.
        If debug.HasValue Then
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnObj As DataSet
            If (transaction Is Nothing) Then
                returnObj = inst.ExecuteDataSet(cmd)
            Else
                returnObj = inst.ExecuteDataSet(cmd, transaction)
            End If
            ' The return value is read after execution; a NULL leaves return_value as the caller
            ' passed it.
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(inst.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CStr(inst.GetParameterValue(cmd, "@Return_Query"))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(inst.GetParameterValue(cmd, "@error"))
            End If
            Return returnObj
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller's transaction connection is left open for commit or rollback.
            If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This short overload forwards with no transaction and the configured connection.
        Return Pr_b_GetSBQTempletReportName(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSBQTempletReportName(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_b_GetSBQTempletReportName(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSBQTempletReportName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim inst As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            inst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            inst = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = inst.GetStoredProcCommand("Pr_b_GetSBQTempletReportName")
        inst.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        inst.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        inst.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnObj As DataSet
            If (transaction Is Nothing) Then
                ' Runs standalone when transaction is Nothing; otherwise it runs on the
                ' transaction's connection.
                returnObj = inst.ExecuteDataSet(cmd)
            Else
                returnObj = inst.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(inst.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CStr(inst.GetParameterValue(cmd, "@Return_Query"))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(inst.GetParameterValue(cmd, "@error"))
            End If
            ' The filled DataSet is returned only after the outputs have been copied into the
            ' ByRef arguments.
            Return returnObj
        Catch ex As Exception
            Throw ex
        Finally
            If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function Pr_b_GetSQAccount(ByRef return_value As Nullable(Of Integer), ByVal acountheadid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This overload forwards acountheadid unchanged, together with a null transaction and
        ' connection name, to the seven-argument form.
        Return Pr_b_GetSQAccount(Nothing, return_value, acountheadid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSQAccount(ByRef return_value As Nullable(Of Integer), ByVal acountheadid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSQAccount(Nothing, return_value, acountheadid, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function Pr_b_GetSQAccount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal acountheadid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_b_GetSQAccount(transaction, return_value, acountheadid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSQAccount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal acountheadid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim inst As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            inst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            inst = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = inst.GetStoredProcCommand("Pr_b_GetSQAccount")
        inst.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A value such as 12 is sent as 12. An empty Nullable sends an explicit NULL instead of
        ' omitting the parameter, so the procedure always receives @acountHeadId.
        If acountheadid.HasValue Then
            inst.AddParameter(cmd, "@acountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, acountheadid)
        Else
            inst.AddParameter(cmd, "@acountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        inst.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        inst.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            inst.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnObj As DataSet
            ' The transaction rule is the same as in the other wrappers: Nothing runs on a
            ' connection the library supplies, while a given transaction runs on its own
            ' connection.
            If (transaction Is Nothing) Then
                returnObj = inst.ExecuteDataSet(cmd)
            Else
                returnObj = inst.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are copied back only after the fill and only when they are non-null.
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(inst.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CStr(inst.GetParameterValue(cmd, "@Return_Query"))
            End If
            If (Not IsDBNull(inst.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(inst.GetParameterValue(cmd, "@error"))
            End If
            Return returnObj
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection opened for a standalone call is closed; a transaction's connection is
            ' left open.
            If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function Pr_b_GetSQColumnsName(ByRef return_value As Nullable(Of Integer), ByVal templetreportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The templetreportid value is forwarded with Nothing for the transaction and the
        ' connection name, so the call uses the configured default connection.
        Return Pr_b_GetSQColumnsName(Nothing, return_value, templetreportid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_b_GetSQColumnsName(ByRef return_value As Nullable(Of Integer), ByVal templetreportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with a null transaction and the given connection name; an empty name still
        ' selects the configured default.
        Return Pr_b_GetSQColumnsName(Nothing, return_value, templetreportid, return_query, [error], debug, connectionStringName)
    End Function

End Class
