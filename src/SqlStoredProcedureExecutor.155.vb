' Runs named SQL stored procedures through Enterprise Library's Database abstraction and returns
' each one's result sets as a DataSet. Each procedure has one full method that picks a database,
' builds the command, runs it, copies values back into the ByRef return_value and error arguments,
' and closes the connection. Shorter overloads fill in Nothing for the transaction, the
' connection-string name, or both, and forward to that full method. Passing a transaction makes
' the call run on that transaction's connection and leaves that connection open. Omitting a
' connection-string name falls back to ConfigManager.ConnectionStringName.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common ' DbCommand
Imports Microsoft.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Unlike the other procedures here, this one has only a single full-form method, so callers
    ''' pass Nothing for the transaction or the connection-string name themselves. The procedure
    ''' takes only the return value, the error text and the debug flag.
    ''' </summary>
    Public Shared Function pr_p_GetSqlQuery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        ' An empty string counts the same as Nothing, so "" also selects the configured default
        ' connection rather than a connection named by an empty string.
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is built from the procedure name alone, so the parameter names added below
        ' must match the names the procedure declares.
        Dim command As DbCommand = _db.GetStoredProcCommand("pr_p_GetSqlQuery")

        ' With ReturnValue direction, ADO.NET ignores the value sent in, so the caller's current
        ' return_value has no effect on execution; only the value read back after execution
        ' matters.
        _db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @error is InputOutput, so the caller's current text is sent in and the procedure may
        ' replace it; AnsiString maps to a non-Unicode string type.
        _db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a Size for the provider to hold the returned
        ' text, and anything the procedure writes beyond 4000 characters comes back cut to that
        ' length.
        command.Parameters("@error").Size = 4000

        ' A Nullable without a value is sent as DBNull.Value, so the procedure gets an explicit
        ' SQL NULL; a Nothing value would instead leave the parameter unset in ADO.NET.
        If debug Is Nothing = False Then
            _db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and is set on every call, because a fresh
            ' command from GetStoredProcCommand starts with the provider default.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim resultDataSet As DataSet
            ' Without a transaction, ExecuteDataSet manages its own connection; with one, the
            ' command is bound to the transaction's connection so it takes part in the caller's
            ' unit of work.
            If transaction Is Nothing Then
                resultDataSet = _db.ExecuteDataSet(command)
            Else
                resultDataSet = _db.ExecuteDataSet(command, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has filled the DataSet
            ' and consumed all result rows, which is when the provider makes them available. If
            ' the procedure leaves a value NULL, the caller's variable keeps whatever it held
            ' before the call.
            If Not IsDBNull(_db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The boxed value is assigned straight to a Nullable(Of Integer), so a procedure
                ' returning 3 leaves return_value = 3 for the caller.
                return_value = _db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(command, "@error")) Then
                ' The text lands in the caller's variable through the ByRef parameter; a NULL
                ' @error leaves the caller's original text unchanged.
                [error] = _db.GetParameterValue(command, "@error")
            End If
            Return resultDataSet


        Catch ex As System.Exception
            ' Any failure in setting the timeout, executing or reading outputs passes to the
            ' caller, and the Finally block below still runs before it leaves the method.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection is left open so the caller can keep issuing commands and then commit or
            ' roll back.
            If (transaction Is Nothing) Then
                ' The check for Nothing keeps the Finally block from raising its own exception
                ' when the command was never given a connection.
                If Not (command.Connection Is Nothing) Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    Public Shared Function pr_p_GetUpdateSchemeBankbranches(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' The typed Nothing values make it explicit which overload is called and that no
        ' transaction or named connection is in play.
        return pr_p_GetUpdateSchemeBankbranches(CType(Nothing, DbTransaction), return_value, schemeid, orgelementid, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Same as the shortest form, but uses the given connection-string name; a null or empty name
    ''' still falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemeBankbranches(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        return pr_p_GetUpdateSchemeBankbranches(CType(Nothing, DbTransaction), return_value, schemeid, orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction against the default configured connection. The caller
    ''' remains responsible for committing or rolling back.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemeBankbranches(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetUpdateSchemeBankbranches(transaction, return_value, schemeid, orgelementid, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_p_GetUpdateSchemeBankbranches(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = _db.GetStoredProcCommand("pr_p_GetUpdateSchemeBankbranches")

        _db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each nullable input is handled on its own, so any mix of supplied and missing ids is
        ' allowed; checking whether both may be NULL is left to the procedure.
        If schemeid Is Nothing = False Then
            _db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid)
        Else
            _db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If orgelementid Is Nothing = False Then
            _db.AddParameter(command, "@orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            _db.AddParameter(command, "@orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Parameters are added in the same order as the method's arguments: return value, ids,
        ' @error, then @debug.
        _db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug Is Nothing = False Then
            ' This procedure receives its flag as @debug in lower case, while pr_p_GetSqlQuery and
            ' pr_p_GetbankInformation send @Debug.
            _db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim resultDataSet As DataSet
            ' Choosing between the two ExecuteDataSet overloads is the only point where the
            ' transaction argument changes how the command is executed.
            If transaction Is Nothing Then
                resultDataSet = _db.ExecuteDataSet(command)
            Else
                resultDataSet = _db.ExecuteDataSet(command, transaction)
            End If

            ' The DBNull checks mean a caller who pre-sets return_value or error can tell whether
            ' the procedure actually wrote a value.
            If Not IsDBNull(_db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(command, "@error")) Then
                [error] = _db.GetParameterValue(command, "@error")
            End If
            Return resultDataSet


        Catch ex As System.Exception
            Throw ex
        Finally
            ' The same close-only-without-transaction rule applies here, so a connection enlisted
            ' in a transaction outlives this call.
            If (transaction Is Nothing) Then
                If Not (command.Connection Is Nothing) Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Shortest form for pr_p_GetUpdateSchemeContributors: no transaction and the default
    ''' connection. The scheme and contributor ids are passed through unchanged to the full form.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemeContributors(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal contributorid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetUpdateSchemeContributors(CType(Nothing, DbTransaction), return_value, schemeid, contributorid, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Adds the choice of a named connection; "" or Nothing still resolves to
    ''' ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemeContributors(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal contributorid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        return pr_p_GetUpdateSchemeContributors(CType(Nothing, DbTransaction), return_value, schemeid, contributorid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs as part of the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemeContributors(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal contributorid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetUpdateSchemeContributors(transaction, return_value, schemeid, contributorid, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Full form with the same pattern as the scheme bank-branch method, but with the contributor
    ''' id in place of the org-element id.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemeContributors(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal contributorid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = _db.GetStoredProcCommand("pr_p_GetUpdateSchemeContributors")

        _db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If schemeid Is Nothing = False Then
            _db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid)
        Else
            _db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Passing Nothing for contributorid sends an explicit SQL NULL as @contributorId rather
        ' than leaving the parameter out of the call.
        If contributorid Is Nothing = False Then
            _db.AddParameter(command, "@contributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, contributorid)
        Else
            _db.AddParameter(command, "@contributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The error text the caller passes in is forwarded to the procedure before it runs, not
        ' just written back afterwards.
        _db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug Is Nothing = False Then
            _db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim resultDataSet As DataSet
            ' Without a transaction, the connection is opened for this call and the Finally block
            ' closes it if it is still open.
            If transaction Is Nothing Then
                resultDataSet = _db.ExecuteDataSet(command)
            Else
                resultDataSet = _db.ExecuteDataSet(command, transaction)
            End If

            ' Both ByRef outputs are written only when execution succeeds; if an exception is
            ' raised, the caller's variables keep their earlier values.
            If Not IsDBNull(_db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(command, "@error")) Then
                [error] = _db.GetParameterValue(command, "@error")
            End If
            Return resultDataSet


        Catch ex As System.Exception
            Throw ex
        Finally
            ' No caller-supplied transaction means this method alone owns the connection, so
            ' closing it here prevents it staying open after the call.
            If (transaction Is Nothing) Then
                If Not (command.Connection Is Nothing) Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Shortest form for pr_p_GetUpdateSchemePurposes, running with no transaction on the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemePurposes(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal loanpurposeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetUpdateSchemePurposes(CType(Nothing, DbTransaction), return_value, schemeid, loanpurposeid, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Uses the given connection-string name when it is non-empty.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemePurposes(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal loanpurposeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        return pr_p_GetUpdateSchemePurposes(CType(Nothing, DbTransaction), return_value, schemeid, loanpurposeid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the given transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemePurposes(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal loanpurposeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetUpdateSchemePurposes(transaction, return_value, schemeid, loanpurposeid, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Full form taking a scheme id and a loan purpose id, built and executed the same way as the
    ''' other scheme methods.
    ''' </summary>
    Public Shared Function pr_p_GetUpdateSchemePurposes(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByVal loanpurposeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = _db.GetStoredProcCommand("pr_p_GetUpdateSchemePurposes")

        _db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If schemeid Is Nothing = False Then
            _db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid)
        Else
            _db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The loan purpose id goes to @loanPurposeId, matching the parameter name by text; the
        ' method passes no separate position information.
        If loanpurposeid Is Nothing = False Then
            _db.AddParameter(command, "@loanPurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanpurposeid)
        Else
            _db.AddParameter(command, "@loanPurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        _db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug Is Nothing = False Then
            _db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim resultDataSet As DataSet
            ' The DataSet holds one table for each result set the procedure returns, in order, and
            ' is handed to the caller as is.
            If transaction Is Nothing Then
                resultDataSet = _db.ExecuteDataSet(command)
            Else
                resultDataSet = _db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(_db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(command, "@error")) Then
                [error] = _db.GetParameterValue(command, "@error")
            End If
            Return resultDataSet


        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it without a transaction.
            If (transaction Is Nothing) Then
                If Not (command.Connection Is Nothing) Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Shortest form for pr_p_GetbankInformation, which takes a single applicant id and uses no
    ''' transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetbankInformation(ByRef return_value As System.Nullable(Of Integer), ByVal p_applicantid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetbankInformation(CType(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Uses the given connection-string name; a null or empty name falls back to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_p_GetbankInformation(ByRef return_value As System.Nullable(Of Integer), ByVal p_applicantid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        return pr_p_GetbankInformation(CType(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs as part of the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetbankInformation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_applicantid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_GetbankInformation(transaction, return_value, p_applicantid, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_p_GetbankInformation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_applicantid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = _db.GetStoredProcCommand("pr_p_GetbankInformation")

        _db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing applicant id is sent as SQL NULL; the method applies no check of its own.
        If p_applicantid Is Nothing = False Then
            _db.AddParameter(command, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicantid)
        Else
            _db.AddParameter(command, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        _db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug Is Nothing = False Then
            _db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim resultDataSet As DataSet
            If transaction Is Nothing Then
                resultDataSet = _db.ExecuteDataSet(command)
            Else
                resultDataSet = _db.ExecuteDataSet(command, transaction)
            End If

            ' The return value is copied back only when the procedure supplies one, so a NULL
            ' result leaves the caller's value in place.
            If Not IsDBNull(_db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(command, "@error")) Then
                [error] = _db.GetParameterValue(command, "@error")
            End If
            Return resultDataSet


        Catch ex As System.Exception
            Throw ex
        Finally
            ' The same close rule applies: a transaction's connection is left open for its owner.
            If (transaction Is Nothing) Then
                If Not (command.Connection Is Nothing) Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Shortest form for pr_p_InserPeriodic, which takes neither a debug flag nor any input ids.
    ''' Only the return value and the error text pass to and from the procedure.
    ''' </summary>
    Public Shared Function pr_p_InserPeriodic(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String) As DataSet
        Return pr_p_InserPeriodic(CType(Nothing, DbTransaction), return_value, [error], CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Adds the choice of a named connection, with no transaction.
    ''' </summary>
    Public Shared Function pr_p_InserPeriodic(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal connectionStringName As String) As DataSet
        Return pr_p_InserPeriodic(CType(Nothing, DbTransaction), return_value, [error], connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the given transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_InserPeriodic(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String) As DataSet
        Return pr_p_InserPeriodic(transaction, return_value, [error], CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Full form for pr_p_InserPeriodic; it builds just two parameters but follows the same
    ''' execute, read-back and close steps as the other methods.
    ''' </summary>
    Public Shared Function pr_p_InserPeriodic(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = _db.GetStoredProcCommand("pr_p_InserPeriodic")

        ' The caller's return_value is not used as input, because the parameter direction is
        ' ReturnValue.
        _db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @error is still InputOutput here, so the caller's text is sent in and may be replaced.
        _db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        Try
            ' The configured timeout applies to this procedure just as it does to the methods with
            ' inputs.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim resultDataSet As DataSet
            If transaction Is Nothing Then
                resultDataSet = _db.ExecuteDataSet(command)
            Else
                resultDataSet = _db.ExecuteDataSet(command, transaction)
            End If

            ' As elsewhere, outputs are read only after the DataSet has been filled, and a NULL
            ' leaves the caller's variable as it was.
            If Not IsDBNull(_db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(command, "@error")) Then
                [error] = _db.GetParameterValue(command, "@error")
            End If
            Return resultDataSet


        Catch ex As System.Exception
            Throw ex
        Finally
            ' Without a transaction, the connection opened for this call is closed here if it is
            ' still open.
            If (transaction Is Nothing) Then
                If Not (command.Connection Is Nothing) Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Shortest form for pr_p_InsertLoanAnnexPeriodicCol: forwards the loan annex id, periodic type
    ''' text, creator id, error text and debug flag with no transaction and no connection name.
    ''' </summary>
    Public Shared Function pr_p_InsertLoanAnnexPeriodicCol(ByRef return_value As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal periodictype As String, ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_InsertLoanAnnexPeriodicCol(CType(Nothing, DbTransaction), return_value, loanannexid, periodictype, createdby, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' Same as the shortest form, but forwards the given connection-string name.
    ''' </summary>
    Public Shared Function pr_p_InsertLoanAnnexPeriodicCol(ByRef return_value As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal periodictype As String, ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        return pr_p_InsertLoanAnnexPeriodicCol(CType(Nothing, DbTransaction), return_value, loanannexid, periodictype, createdby, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards the caller's transaction with a null connection name, so the call runs on the
    ''' default connection inside that transaction.
    ''' </summary>
    Public Shared Function pr_p_InsertLoanAnnexPeriodicCol(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal periodictype As String, ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        return pr_p_InsertLoanAnnexPeriodicCol(transaction, return_value, loanannexid, periodictype, createdby, [error], debug, CType(Nothing, String))
    End Function

End Class
