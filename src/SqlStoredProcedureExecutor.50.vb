' Runs named stored procedures through the Enterprise Library Database abstraction and returns
' each procedure's result sets as a DataSet. Each procedure has a family of overloads. The shorter
' ones fill in a Nothing transaction and/or a Nothing connection string name and forward every
' argument, including the ByRef return value and error text, to the overload that takes both. That
' full overload picks the database, maps each Nullable input to a value or DBNull, executes the
' command with or without the caller's transaction, and copies @RETURN_VALUE and @error back into
' the ByRef arguments. A connection is closed afterwards only when no transaction was supplied.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Keeps the caller's transaction and passes Nothing as the connection string name, so the
    ''' configured default database is used. return_value and error are ByRef all the way down, so
    ''' values set by the full overload reach this method's caller.
    ''' </summary>
    Public Shared Function pr_b_GetDormantClosingData(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantClosingData = pr_b_GetDormantClosingData(transaction, [return_value], p_accountheadid, p_asondate, [error], debug, Nothing)
        Return pr_b_GetDormantClosingData
    End Function
    Public Shared Function pr_b_GetDormantClosingData(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim cmd As DbCommand
        Dim cmdText As String
        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike. Both fall back to
        ' ConfigManager.ConnectionStringName, while any other text, such as "Reporting", is passed
        ' to the factory as a configured connection name.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        cmdText = "pr_b_GetDormantClosingData"
        ' GetStoredProcCommand marks the command as a stored procedure call, so cmdText is sent as
        ' a procedure name rather than as SQL text.
        cmd = db.GetStoredProcCommand(cmdText)
        ' A ReturnValue parameter receives the procedure's integer RETURN. The caller's incoming
        ' return_value is not sent to the server, and the result is only read back after
        ' execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' A Nullable with a value is bound directly, for example 42 becomes @p_accountHeadId = 42.
        ' Nothing is bound as DBNull.Value, so the procedure receives SQL NULL rather than a
        ' default such as 0.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_asondate.HasValue Then
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current text is sent in and whatever the
        ' procedure leaves in it comes back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set explicitly because the provider would otherwise size a variable-length
        ' output from the incoming value. A Nothing or short error string would then leave no room
        ' for returned text. 4000 is the largest message that can come back.
        cmd.Parameters.Item("@error").Size = 4000
        ' The debug flag follows the same rule as the other inputs: True or False is bound as
        ' given, and Nothing becomes SQL NULL.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and is set inside the Try, so the Finally
            ' cleanup still runs if execution fails.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction the library manages its own connection. With one, the command
            ' runs on the transaction's connection so it joins the caller's unit of work.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output parameters are readable only after ExecuteDataSet has returned. The DBNull
            ' check leaves return_value at the caller's prior value when the procedure produced no
            ' value, instead of failing the conversion.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure sets @error to NULL, the caller's original error text is kept.
            ' Otherwise it is replaced by the procedure's text.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex1 As Exception
            Throw ex1
        Finally
            ' The connection belongs to the caller when a transaction is in use, so it is left
            ' open for the caller to commit or roll back. Otherwise an open connection still
            ' attached to the command is closed here.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs outside any transaction on the default database by forwarding Nothing for both the
    ''' transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_b_GetDormantClosingDataForPassing(ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_uptodate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantClosingDataForPassing = pr_b_GetDormantClosingDataForPassing(Nothing, [return_value], p_accountheadid, p_contraaccountheadid, p_uptodate, p_orgelementid, [error], debug, Nothing)
        Return pr_b_GetDormantClosingDataForPassing
    End Function
    ''' <summary>
    ''' Runs outside any transaction, but against the named connection. Passing Nothing or "" here
    ''' behaves the same as the shorter overload.
    ''' </summary>
    Public Shared Function pr_b_GetDormantClosingDataForPassing(ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_uptodate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_b_GetDormantClosingDataForPassing = pr_b_GetDormantClosingDataForPassing(Nothing, [return_value], p_accountheadid, p_contraaccountheadid, p_uptodate, p_orgelementid, [error], debug, connectionStringName)
        Return pr_b_GetDormantClosingDataForPassing
    End Function
    ''' <summary>
    ''' Uses the caller's transaction with the default connection name. This lets the call take part
    ''' in work already open on that transaction's connection.
    ''' </summary>
    Public Shared Function pr_b_GetDormantClosingDataForPassing(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_uptodate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantClosingDataForPassing = pr_b_GetDormantClosingDataForPassing(transaction, [return_value], p_accountheadid, p_contraaccountheadid, p_uptodate, p_orgelementid, [error], debug, Nothing)
        Return pr_b_GetDormantClosingDataForPassing
    End Function
    Public Shared Function pr_b_GetDormantClosingDataForPassing(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_uptodate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim cmd As DbCommand
        Dim cmdText As String
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        cmdText = "pr_b_GetDormantClosingDataForPassing"
        cmd = db.GetStoredProcCommand(cmdText)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Each input is checked separately. Any mix of set and unset values is allowed, for
        ' example an account head of 10 with no contra account gives @p_contraAccountHeadId =
        ' NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_contraaccountheadid.HasValue Then
            db.AddParameter(cmd, "@p_contraAccountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_contraaccountheadid)
        Else
            db.AddParameter(cmd, "@p_contraAccountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A set date goes out as DbType.DateTime with its time part kept. Nothing sends NULL,
        ' leaving the procedure to decide what an open upper date means.
        If p_uptodate.HasValue Then
            db.AddParameter(cmd, "@p_upToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            db.AddParameter(cmd, "@p_upToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same InputOutput error channel as above, with the same 4000-character size that must be
        ' set before execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            ' This procedure's flag is bound under the name @debug as written here, while some
            ' procedures in this file use @Debug. Each name is passed to the server exactly as it
            ' appears.
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' A Nothing transaction runs on a library-managed connection. A supplied transaction
            ' makes the DataSet read see that transaction's uncommitted changes.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Outputs are fetched by parameter name after the call, and return_value is converted
            ' only when a non-NULL value came back.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex1 As Exception
            Throw ex1
        Finally
            ' Only library-managed connections are closed. A transaction's connection is left open
            ' for the caller to finish.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_b_GetDormantDetails with no transaction on the default database. Argument order
    ''' differs from the other procedures: the date comes before the account head id.
    ''' </summary>
    Public Shared Function pr_b_GetDormantDetails(ByRef [return_value] As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_monthdifference As Nullable(Of Integer), ByVal p_accountstatuscode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantDetails = pr_b_GetDormantDetails(Nothing, [return_value], p_asondate, p_accountheadid, p_monthdifference, p_accountstatuscode, [error], debug, Nothing)
        Return pr_b_GetDormantDetails
    End Function
    Public Shared Function pr_b_GetDormantDetails(ByRef [return_value] As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_monthdifference As Nullable(Of Integer), ByVal p_accountstatuscode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_b_GetDormantDetails = pr_b_GetDormantDetails(Nothing, [return_value], p_asondate, p_accountheadid, p_monthdifference, p_accountstatuscode, [error], debug, connectionStringName)
        Return pr_b_GetDormantDetails
    End Function
    Public Shared Function pr_b_GetDormantDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_monthdifference As Nullable(Of Integer), ByVal p_accountstatuscode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantDetails = pr_b_GetDormantDetails(transaction, [return_value], p_asondate, p_accountheadid, p_monthdifference, p_accountstatuscode, [error], debug, Nothing)
        Return pr_b_GetDormantDetails
    End Function
    Public Shared Function pr_b_GetDormantDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_monthdifference As Nullable(Of Integer), ByVal p_accountstatuscode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim cmd As DbCommand
        Dim cmdText As String
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        cmdText = "pr_b_GetDormantDetails"
        cmd = db.GetStoredProcCommand(cmdText)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' For example, an as-on date of 31 March with a month difference of 6 is sent as two
        ' separate values. Any date arithmetic is left to the procedure.
        If p_asondate.HasValue Then
            db.AddParameter(cmd, "@p_asonDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(cmd, "@p_asonDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountheadid", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountheadid", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The month difference is not checked here. Zero or negative counts reach the procedure
        ' unchanged, and only Nothing becomes NULL.
        If p_monthdifference.HasValue Then
            db.AddParameter(cmd, "@p_monthDifference", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_monthdifference)
        Else
            db.AddParameter(cmd, "@p_monthDifference", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The status code is bound as an Int32. A caller with no status filter passes Nothing,
        ' which the procedure receives as NULL.
        If p_accountstatuscode.HasValue Then
            db.AddParameter(cmd, "@p_accountStatusCode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountstatuscode)
        Else
            db.AddParameter(cmd, "@p_accountStatusCode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error buffer is sized after the parameter is added. The lookup by "@error" depends
        ' on that parameter already being in the collection.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' The same call shape is used in every full overload: one ExecuteDataSet with or
            ' without the transaction, and the DataSet is returned as the provider filled it.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A procedure without an explicit RETURN still usually yields 0. The DBNull guard
            ' covers the case where no value is reported at all.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex1 As Exception
            Throw ex1
        Finally
            ' Cleanup is skipped under a transaction, so a caller running several of these
            ' procedures on one transaction keeps the same open connection between them.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Looks up reactivation data by a single transaction number, with no transaction and the
    ''' default database.
    ''' </summary>
    Public Shared Function pr_b_GetDormantReactivationData(ByRef [return_value] As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantReactivationData = pr_b_GetDormantReactivationData(Nothing, [return_value], p_transactionnumber, [error], debug, Nothing)
        Return pr_b_GetDormantReactivationData
    End Function
    ''' <summary>
    ''' Same lookup against a named connection. An empty name falls back to the configured default
    ''' in the full overload.
    ''' </summary>
    Public Shared Function pr_b_GetDormantReactivationData(ByRef [return_value] As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_b_GetDormantReactivationData = pr_b_GetDormantReactivationData(Nothing, [return_value], p_transactionnumber, [error], debug, connectionStringName)
        Return pr_b_GetDormantReactivationData
    End Function
    ''' <summary>
    ''' Same lookup inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_b_GetDormantReactivationData(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetDormantReactivationData = pr_b_GetDormantReactivationData(transaction, [return_value], p_transactionnumber, [error], debug, Nothing)
        Return pr_b_GetDormantReactivationData
    End Function
    ''' <summary>
    ''' Full overload for pr_b_GetDormantReactivationData. It binds one nullable Int32 input, so a
    ''' transaction number of Nothing sends NULL rather than skipping the parameter. It then
    ''' executes and copies the outputs back as in the other procedures.
    ''' </summary>
    Public Shared Function pr_b_GetDormantReactivationData(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim cmd As DbCommand
        Dim cmdText As String
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        cmdText = "pr_b_GetDormantReactivationData"
        cmd = db.GetStoredProcCommand(cmdText)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' The parameter is always added, with a value or DBNull, so the command's parameter list
        ' matches the procedure's signature whether or not a number is given.
        If p_transactionnumber.HasValue Then
            db.AddParameter(cmd, "@p_transactionNumber", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        Else
            db.AddParameter(cmd, "@p_transactionNumber", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's error text goes in as the initial value, so a non-empty string passed in
        ' reaches the procedure as well as receiving its reply.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The configured timeout applies to the whole ExecuteDataSet call, including reading
            ' every result set into the DataSet.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The cast targets Nullable(Of Integer) so a boxed Int32 from the provider converts
            ' directly into the ByRef argument.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex1 As Exception
            Throw ex1
        Finally
            ' Only a command with an attached, still-open connection is closed. The State check
            ' avoids acting on a connection the library has already closed.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Gets the effective-from date data for one account head, with no transaction and the default
    ''' database. The date itself comes back in the DataSet, not in return_value.
    ''' </summary>
    Public Shared Function pr_b_GetEffectiveFromDate(ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetEffectiveFromDate = pr_b_GetEffectiveFromDate(Nothing, [return_value], p_accountheadid, [error], debug, Nothing)
        Return pr_b_GetEffectiveFromDate
    End Function
    ''' <summary>
    ''' Runs the same query against a named connection. Nothing or "" selects the default.
    ''' </summary>
    Public Shared Function pr_b_GetEffectiveFromDate(ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_b_GetEffectiveFromDate = pr_b_GetEffectiveFromDate(Nothing, [return_value], p_accountheadid, [error], debug, connectionStringName)
        Return pr_b_GetEffectiveFromDate
    End Function
    ''' <summary>
    ''' Runs the same query inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_b_GetEffectiveFromDate(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetEffectiveFromDate = pr_b_GetEffectiveFromDate(transaction, [return_value], p_accountheadid, [error], debug, Nothing)
        Return pr_b_GetEffectiveFromDate
    End Function
    Public Shared Function pr_b_GetEffectiveFromDate(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim cmd As DbCommand
        Dim cmdText As String
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        cmdText = "pr_b_GetEffectiveFromDate"
        cmd = db.GetStoredProcCommand(cmdText)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Nothing for the account head sends NULL. How the procedure treats a NULL head is decided
        ' on the server, not here.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountheadid", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountheadid", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text travels both ways. After a successful call, error holds the procedure's
        ' message or the caller's original text if the procedure returned NULL.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' The transaction decides which connection is used. Mixing a transaction from one
            ' database with a connection name for another is not reconciled here.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' return_value is updated only on this success path, after the DataSet has been fully
            ' read.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex1 As Exception
            Throw ex1
        Finally
            ' As in every full overload, the connection is closed only in the no-transaction case,
            ' even when execution threw.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Looks up end-of-year data for one org element with no transaction. Nothing is forwarded for
    ''' both the transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_b_GetEndDateofYear(ByRef [return_value] As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetEndDateofYear = pr_b_GetEndDateofYear(Nothing, [return_value], p_orgelementid, [error], debug, Nothing)
        Return pr_b_GetEndDateofYear
    End Function
    ''' <summary>
    ''' Same lookup without a transaction, against the named connection.
    ''' </summary>
    Public Shared Function pr_b_GetEndDateofYear(ByRef [return_value] As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_b_GetEndDateofYear = pr_b_GetEndDateofYear(Nothing, [return_value], p_orgelementid, [error], debug, connectionStringName)
        Return pr_b_GetEndDateofYear
    End Function
    ''' <summary>
    ''' Same lookup inside the caller's transaction. Nothing is passed as the connection name, so
    ''' the configured default name is used.
    ''' </summary>
    Public Shared Function pr_b_GetEndDateofYear(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_b_GetEndDateofYear = pr_b_GetEndDateofYear(transaction, [return_value], p_orgelementid, [error], debug, Nothing)
        Return pr_b_GetEndDateofYear
    End Function
End Class
