' Wraps a set of reporting stored procedures in shared functions that return the procedure's
' result sets as a DataSet. For each procedure, the shorter overloads fill in Nothing for the
' transaction and/or the connection string name and forward to the full overload. The full
' overload picks the database, builds the command, executes it and copies the return code and
' @error text back into the caller's ByRef arguments. The command's connection is closed only when
' no transaction was passed, so a caller-supplied transaction keeps its connection open.
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetCashFlowStatement stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashFlowStatement(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_orgelementid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for the cash-flow statement, which this file shows without shorter entry
        ' points. It follows the same steps as every full overload below: choose the database, add
        ' parameters in the procedure's order, execute, copy outputs back, then close the
        ' connection when no transaction was given.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' A Nothing or empty connectionStringName falls back to
        ' ConfigManager.ConnectionStringName. Any other value is passed to CreateDatabase
        ' unchanged, so it must name a connection string the factory can resolve from
        ' configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand yields a command whose CommandType is StoredProcedure, so every
        ' parameter added below binds by its name string. Each name must match what the procedure
        ' declares.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetCashFlowStatement")
        ' With ParameterDirection.ReturnValue, whatever return_value holds now is not sent to the
        ' server. This slot only receives the procedure's integer RETURN code once execution
        ' finishes.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is sent as its value when set and as DBNull.Value when empty, so an
        ' unset argument reaches the procedure as SQL NULL rather than being left out. For
        ' example, p_fromdate = Nothing with p_todate set sends NULL for @p_FromDate and that date
        ' for @p_ToDate.
        If p_fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same rule for the integer filter: p_orgelementid = 5 sends 5 to @p_OrgElementId, and
        ' Nothing sends NULL, leaving the meaning of a NULL filter to the procedure.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current [error] string is sent in and may be
        ' overwritten with the procedure's text on return. AnsiString maps it to a non-Unicode
        ' string type.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set after AddParameter because it looks the parameter up by name in the
        ' command's collection. A variable-length string that comes back from the server needs an
        ' explicit size, and 4000 caps how much text @error can return.
        dbCommand.Parameters("@error").Size = 4000
        ' @Debug follows the nullable rule too: True or False is sent when debug has a value, NULL
        ' when it is Nothing.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Declared before the Try so the Finally block can run on both success and failure. The
        ' DataSet is only returned from inside the Try.
        Dim dataSetReturnValue As System.Data.DataSet
        Try
            ' The timeout comes from ConfigManager.CommandTimeOut. It is set before ExecuteDataSet
            ' because it governs that call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the Database object supplies and manages a connection for
            ' this single call. With one, the command runs on the transaction's connection as part
            ' of that transaction, and committing or rolling back stays with the caller.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            '[Out] Param
            If IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
                ' Output values are read only after ExecuteDataSet has filled every result set,
                ' because the provider exposes return and output values once the results are
                ' consumed. A DBNull return leaves return_value as the caller passed it. Otherwise
                ' the Object is converted implicitly, so a procedure ending with RETURN 0 sets
                ' return_value to 0.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' @error is copied back only when the procedure left it non-NULL. A NULL @error
            ' therefore keeps whatever string the caller passed in rather than clearing it.
            If IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' The DataSet holds one table per result set the procedure selects, in the order they
            ' arrive. By this point both ByRef outputs have already been updated.
            Return dataSetReturnValue

        Catch ex As Exception
            ' A failure during execution or while reading outputs reaches the caller here. In that
            ' case return_value and [error] keep their incoming values, because the copy-back
            ' steps above were skipped.
            Throw ex
        Finally
            ' Runs after both success and failure. The connection is closed only when no
            ' transaction was supplied, since closing a connection the caller's transaction uses
            ' would end that transaction's usefulness. The Nothing and State checks skip the close
            ' when no connection is attached or it is already closed.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingDetailBankwise stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingDetailBankwise(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Simplest form: no transaction and Nothing as the connection name. It runs on its own
        ' connection against the default database named by ConfigManager.
        Return Pr_x_r_GetChequeClearingDetailBankwise(Nothing, return_value, p_date, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingDetailBankwise stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingDetailBankwise(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Runs outside any transaction on the named connection string. An empty or Nothing name
        ' still falls back to the configured default in the full overload.
        Return Pr_x_r_GetChequeClearingDetailBankwise(Nothing, return_value, p_date, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingDetailBankwise stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingDetailBankwise(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Uses the caller's transaction with the default connection name. The transaction's
        ' connection decides where the command runs, and that connection is left open afterwards.
        Return Pr_x_r_GetChequeClearingDetailBankwise(transaction, return_value, p_date, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingDetailBankwise stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingDetailBankwise(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for the bank-wise cheque clearing detail. It takes the same build, execute
        ' and copy-back path as the cash-flow method, with a single date as its only report input.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetChequeClearingDetailBankwise")
        ' Reserves the slot for the procedure's RETURN code; the incoming return_value is not sent
        ' because the direction is ReturnValue.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_date = Nothing sends NULL to @p_Date, so the procedure alone decides what an absent
        ' date means.
        If p_date.HasValue = True Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Sends the caller's [error] text in and lets the procedure replace it. The Size on the
        ' next line must follow the add, because the lookup by "@error" needs the parameter to
        ' exist.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim dataSetReturnValue As System.Data.DataSet
        Try
            ' The timeout is applied here, inside the Try, just before ExecuteDataSet runs.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' A Nothing transaction lets the Database manage the connection itself. Otherwise the
            ' command joins the caller's transaction and its open connection.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            '[Out] Param
            If IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
                ' Reached only after every result set has been read into the DataSet. A NULL
                ' return code leaves the caller's return_value untouched.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
                ' Overwrites [error] only with a non-NULL value. If the procedure sets @error to
                ' 'x', the caller sees 'x'; if it leaves it NULL, the caller keeps its own input.
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSetReturnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' Skipped whenever a transaction was passed, so the caller's connection stays open for
            ' later commands in that transaction.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingHouseSummary stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingHouseSummary(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' No transaction and the default connection string. Each call therefore runs in its own
        ' connection scope.
        Return Pr_x_r_GetChequeClearingHouseSummary(Nothing, return_value, p_date, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingHouseSummary stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingHouseSummary(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection, no transaction. Passing "" behaves the same as passing Nothing,
        ' because the full overload tests with String.IsNullOrEmpty.
        Return Pr_x_r_GetChequeClearingHouseSummary(Nothing, return_value, p_date, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingHouseSummary stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingHouseSummary(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Caller's transaction, default connection name. The command runs on the transaction's
        ' connection.
        Return Pr_x_r_GetChequeClearingHouseSummary(transaction, return_value, p_date, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetChequeClearingHouseSummary stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetChequeClearingHouseSummary(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for the cheque clearing house summary. Like the bank-wise detail above,
        ' its only report input is a single date.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetChequeClearingHouseSummary")
        ' As elsewhere, this only reserves the slot for the RETURN code; it sends nothing to the
        ' procedure.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue = True Then
            ' This procedure's date parameter is written @P_Date. The name string here is what
            ' binds the value, so keep it as the procedure declares it when editing.
            db.AddParameter(dbCommand, "@P_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@P_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's [error] is sent in and may be replaced, with the returned text capped at
        ' the 4000 set on the next line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim dataSetReturnValue As System.Data.DataSet
        Try
            ' The configured command timeout governs the ExecuteDataSet call that follows.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' The transaction argument decides whether the command runs alone or inside the
            ' caller's unit of work.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            '[Out] Param
            If IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
                ' Copies the RETURN code only when it is not DBNull. An implicit conversion from
                ' Object fills the nullable integer.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
                ' A NULL @error leaves the caller's string as passed in.
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSetReturnValue

        Catch ex As Exception
            ' Return code and [error] are not updated on this path, because the exception occurs
            ' before or during the copy-back.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, that is, when no transaction
            ' was supplied and the connection is still open.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetClosingCashBalance stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetClosingCashBalance(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_orgelementid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Default database, no transaction. All three filters and debug are passed straight
        ' through.
        Return Pr_x_r_GetClosingCashBalance(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetClosingCashBalance stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetClosingCashBalance(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_orgelementid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection string, no transaction. Nothing or "" for the name falls back to
        ' ConfigManager.ConnectionStringName.
        Return Pr_x_r_GetClosingCashBalance(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetClosingCashBalance stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetClosingCashBalance(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_orgelementid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs inside the caller's transaction on the default connection name. The connection
        ' stays open afterwards.
        Return Pr_x_r_GetClosingCashBalance(transaction, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetClosingCashBalance stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetClosingCashBalance(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_orgelementid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for the closing cash balance. It takes the same from-date, to-date and
        ' integer filter inputs as the cash-flow method, each sent as NULL when unset.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetClosingCashBalance")
        ' The RETURN code slot is filled only after execution, and only if the server returns a
        ' non-NULL value.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, both dates set with p_orgelementid = Nothing sends the two dates and NULL
        ' for the integer filter.
        If p_fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue = True Then
            ' This call binds to @p_orgElementId, a different casing from the cash-flow method's
            ' @p_OrgElementId. Each string is bound by name to its own procedure, so copy names
            ' between methods with care.
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same in/out treatment of @error as the other methods: the caller's text goes in, and
        ' non-NULL text from the procedure comes back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim dataSetReturnValue As System.Data.DataSet
        Try
            ' Set inside the Try so that a problem while executing still reaches the Finally
            ' block.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Decides the connection owner. With Nothing, the Database manages it; with a
            ' transaction, the caller does.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            '[Out] Param
            If IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
                ' Updated only on success and only for a non-NULL RETURN code. Callers should
                ' treat the value they passed in as kept in every other case.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
                ' The copy-back of @error runs after the return code. Both reads use the same
                ' command, whose parameter values are final once ExecuteDataSet has returned.
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSetReturnValue

        Catch ex As Exception
            ' Exceptions pass to the caller with the ByRef outputs unchanged.
            Throw ex
        Finally
            ' The connection is left open whenever a transaction was given, since it belongs to
            ' that transaction.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDaybook stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDaybook(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByVal p_trtype As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Default database, no transaction, for the daily deposit daybook.
        Return Pr_x_r_GetDailyDepositDaybook(Nothing, return_value, p_date, p_trtype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDaybook stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDaybook(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByVal p_trtype As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection string, no transaction.
        Return Pr_x_r_GetDailyDepositDaybook(Nothing, return_value, p_date, p_trtype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDaybook stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDaybook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByVal p_trtype As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Caller's transaction, default connection name.
        Return Pr_x_r_GetDailyDepositDaybook(transaction, return_value, p_date, p_trtype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDaybook stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDaybook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_date As Global.System.Nullable(Of Date), ByVal p_trtype As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for the daily deposit daybook. It takes one date plus an integer filter,
        ' p_trtype, each sent as NULL when empty.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetDailyDepositDaybook")
        ' Reserves the slot for the integer RETURN code. The direction keeps the incoming value
        ' from being sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue = True Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' p_trtype = 2 sends 2 to @p_TrType, and Nothing sends NULL. The date filter above is
        ' independent, so either can be NULL on its own.
        If p_trtype.HasValue = True Then
            db.AddParameter(dbCommand, "@p_TrType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trtype)
        Else
            db.AddParameter(dbCommand, "@p_TrType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's [error] text travels in and can be replaced by the procedure's output text
        ' of up to 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim dataSetReturnValue As System.Data.DataSet
        Try
            ' The timeout is read from ConfigManager on every call, so a configuration change
            ' applies to the next call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Runs alone when transaction is Nothing, and otherwise on the caller's transaction
            ' and connection.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            '[Out] Param
            If IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
                ' Filled from the executed command only after all result sets are loaded. A NULL
                ' return code leaves return_value unchanged.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
                ' A non-NULL @error replaces the caller's string; a NULL keeps it.
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' Returned after both outputs are copied, with one table per result set from the
            ' procedure.
            Return dataSetReturnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call owns, that is, when no transaction was given and
            ' the connection is still open.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDueRegister stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDueRegister(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_agentid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Default database and no transaction for the daily deposit due register. It forwards both
        ' dates and the agent id filter unchanged.
        Return Pr_x_r_GetDailyDepositDueRegister(Nothing, return_value, p_fromdate, p_todate, p_agentid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDueRegister stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDueRegister(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_agentid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection string, no transaction. The name's empty-or-Nothing fallback is handled
        ' by the eight-argument overload it forwards to.
        Return Pr_x_r_GetDailyDepositDueRegister(Nothing, return_value, p_fromdate, p_todate, p_agentid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method encapsulate call to Pr_x_r_GetDailyDepositDueRegister stored procedure.
    ''' </summary>
    Public Shared Function Pr_x_r_GetDailyDepositDueRegister(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_fromdate As Global.System.Nullable(Of Date), ByVal p_todate As Global.System.Nullable(Of Date), ByVal p_agentid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Caller's transaction and default connection name. It forwards to the eight-argument
        ' overload with Nothing as the connection string name.
        Return Pr_x_r_GetDailyDepositDueRegister(transaction, return_value, p_fromdate, p_todate, p_agentid, [error], debug, Nothing)
    End Function

End Class
