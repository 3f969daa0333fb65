' Wraps stored procedures that check whether a case suit id is already in use and that insert,
' delete and post loan repayment transactions, each exposed as shared functions that return a
' DataSet. For each repayment procedure, shorter overloads fill in Nothing for the transaction
' and/or the connection string name and forward to a fuller overload. The fullest overload builds
' the command, runs it and copies output parameters back into the caller's ByRef arguments. A
' Nothing transaction makes the call run on its own connection, which is closed afterward, while a
' supplied transaction runs the command inside it and leaves that connection open.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    '
    ' Checks if suit id is already present on another record.
    '
    Public Shared Function pr_x_IsSuitIDExists(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_casesuitid As System.Nullable(Of System.Int32), ByRef isexists As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Picks the database. A Nothing or empty connection string name falls back to
        ' ConfigManager.ConnectionStringName, so callers that pass Nothing always reach the
        ' configured default.
        Dim database As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text must match the stored procedure name on the server exactly, because the
        ' command is created as a stored procedure call rather than as SQL text.
        Dim cmd As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_IsSuitIDExists")

        ' Captures the procedure's integer RETURN status. Its value is read back into return_value
        ' after execution, when the server supplies one.
        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing case suit id is sent as DBNull.Value. In ADO.NET a parameter whose Value is
        ' Nothing counts as not supplied, while DBNull passes an explicit SQL NULL to the
        ' procedure.
        If p_casesuitid IsNot Nothing Then
            database.AddParameter(cmd, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_casesuitid)
        Else
            database.AddParameter(cmd, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @isExists is InputOutput and gets the caller's current isexists value as is, with no
        ' DBNull mapping. The procedure's answer comes back through the same parameter after
        ' execution.
        database.AddParameter(cmd, "@isExists", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, isexists)

        Try
            ' The timeout comes from configuration rather than the provider default, so
            ' long-running procedures are governed by one shared setting.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds as DataSet

            ' Without a transaction, the library opens and manages a connection for this call.
            ' With a transaction, the command runs on that transaction's connection, so it sees
            ' and joins the caller's uncommitted work.
            If (transaction Is Nothing) Then
                ds = database.ExecuteDataSet(cmd)
            Else
                ds = database.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values are copied only when they are not DBNull. Otherwise the ByRef argument
            ' keeps whatever the caller passed in, so a NULL return leaves return_value unchanged
            ' rather than resetting it to Nothing.
            If Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' Same rule as the return value. For example, if the procedure leaves @isExists NULL
            ' and the caller passed False, isexists is still False after the call.
            If Not IsDBNull(database.GetParameterValue(cmd, "@isExists")) Then
                isexists = CType(database.GetParameterValue(cmd, "@isExists"), System.Nullable(Of System.Boolean))
            End If

            ' The DataSet holds any result sets the procedure selects. Output parameters are
            ' filled by this point because the reader has been fully consumed.
            Return ds


        Catch ex as Exception
            ' Any exception reaches the caller. The Finally block below runs before it propagates.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' passed. A caller's transaction connection must stay open so the caller can commit or
            ' roll back. The Nothing and State checks cover the case where the command never
            ' received an open connection.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    '
    ' Inserts a record to LoanRepaymentTransaction table.
    '
    Public Shared Function pr_x_LoanRepaymentTransaction(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanaccountid As System.Nullable(Of System.Int32), ByVal p_loanaccountheadid As System.Nullable(Of System.Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_modeoftransaction As System.Nullable(Of System.Int32), ByVal p_principalinstallment As System.Nullable(Of System.Decimal), ByVal p_interestamount As System.Nullable(Of System.Decimal), ByVal p_accumulatedinterestamount As System.Nullable(Of System.Decimal), ByVal p_applicableinterestrate As System.Nullable(Of System.Decimal), ByVal p_debitaccountheadid As System.Nullable(Of System.Int32), ByVal p_debitaccountid As System.Nullable(Of System.Int32), ByVal p_totaldebitamount As System.Nullable(Of System.Decimal), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_calculatedaccint As System.Nullable(Of System.Decimal), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByVal p_penalintamount As System.Nullable(Of System.Decimal), ByVal p_intonintamount As System.Nullable(Of System.Decimal), ByVal p_agentclientid As System.Nullable(Of System.Int32), ByRef p_outloanrepaymentid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal p_remark1 As String) As System.Data.DataSet
        ' Runs the insert with no transaction and the default connection string by forwarding
        ' Nothing for both. return_value, p_outloanrepaymentid and [error] are ByRef all the way
        ' through, so outputs reach this caller.
        Dim ds As DataSet = pr_x_LoanRepaymentTransaction(Nothing, return_value, p_loanaccountid, p_loanaccountheadid, p_transactiondate, p_modeoftransaction, p_principalinstallment, p_interestamount, p_accumulatedinterestamount, p_applicableinterestrate, p_debitaccountheadid, p_debitaccountid, p_totaldebitamount, p_userid, p_orgelementid, p_calculatedaccint, p_accintuptodate, p_penalintamount, p_intonintamount, p_agentclientid, p_outloanrepaymentid, [error], debug, p_remark1, Nothing)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransaction(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanaccountid As System.Nullable(Of System.Int32), ByVal p_loanaccountheadid As System.Nullable(Of System.Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_modeoftransaction As System.Nullable(Of System.Int32), ByVal p_principalinstallment As System.Nullable(Of System.Decimal), ByVal p_interestamount As System.Nullable(Of System.Decimal), ByVal p_accumulatedinterestamount As System.Nullable(Of System.Decimal), ByVal p_applicableinterestrate As System.Nullable(Of System.Decimal), ByVal p_debitaccountheadid As System.Nullable(Of System.Int32), ByVal p_debitaccountid As System.Nullable(Of System.Int32), ByVal p_totaldebitamount As System.Nullable(Of System.Decimal), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_calculatedaccint As System.Nullable(Of System.Decimal), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByVal p_penalintamount As System.Nullable(Of System.Decimal), ByVal p_intonintamount As System.Nullable(Of System.Decimal), ByVal p_agentclientid As System.Nullable(Of System.Int32), ByRef p_outloanrepaymentid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal p_remark1 As String, ByVal connectionStringName As String) As System.Data.DataSet
        ' Runs the insert outside any transaction against the named connection string. A Nothing
        ' or empty name still resolves to the configured default in the full overload.
        Dim ds As DataSet = pr_x_LoanRepaymentTransaction(Nothing, return_value, p_loanaccountid, p_loanaccountheadid, p_transactiondate, p_modeoftransaction, p_principalinstallment, p_interestamount, p_accumulatedinterestamount, p_applicableinterestrate, p_debitaccountheadid, p_debitaccountid, p_totaldebitamount, p_userid, p_orgelementid, p_calculatedaccint, p_accintuptodate, p_penalintamount, p_intonintamount, p_agentclientid, p_outloanrepaymentid, [error], debug, p_remark1, connectionStringName)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanaccountid As System.Nullable(Of System.Int32), ByVal p_loanaccountheadid As System.Nullable(Of System.Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_modeoftransaction As System.Nullable(Of System.Int32), ByVal p_principalinstallment As System.Nullable(Of System.Decimal), ByVal p_interestamount As System.Nullable(Of System.Decimal), ByVal p_accumulatedinterestamount As System.Nullable(Of System.Decimal), ByVal p_applicableinterestrate As System.Nullable(Of System.Decimal), ByVal p_debitaccountheadid As System.Nullable(Of System.Int32), ByVal p_debitaccountid As System.Nullable(Of System.Int32), ByVal p_totaldebitamount As System.Nullable(Of System.Decimal), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_calculatedaccint As System.Nullable(Of System.Decimal), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByVal p_penalintamount As System.Nullable(Of System.Decimal), ByVal p_intonintamount As System.Nullable(Of System.Decimal), ByVal p_agentclientid As System.Nullable(Of System.Int32), ByRef p_outloanrepaymentid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal p_remark1 As String) As System.Data.DataSet
        ' Runs the insert inside the caller's transaction, using the default connection string
        ' name. The caller stays responsible for committing and for closing the transaction's
        ' connection.
        Dim ds As DataSet = pr_x_LoanRepaymentTransaction(transaction, return_value, p_loanaccountid, p_loanaccountheadid, p_transactiondate, p_modeoftransaction, p_principalinstallment, p_interestamount, p_accumulatedinterestamount, p_applicableinterestrate, p_debitaccountheadid, p_debitaccountid, p_totaldebitamount, p_userid, p_orgelementid, p_calculatedaccint, p_accintuptodate, p_penalintamount, p_intonintamount, p_agentclientid, p_outloanrepaymentid, [error], debug, p_remark1, Nothing)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanaccountid As System.Nullable(Of System.Int32), ByVal p_loanaccountheadid As System.Nullable(Of System.Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_modeoftransaction As System.Nullable(Of System.Int32), ByVal p_principalinstallment As System.Nullable(Of System.Decimal), ByVal p_interestamount As System.Nullable(Of System.Decimal), ByVal p_accumulatedinterestamount As System.Nullable(Of System.Decimal), ByVal p_applicableinterestrate As System.Nullable(Of System.Decimal), ByVal p_debitaccountheadid As System.Nullable(Of System.Int32), ByVal p_debitaccountid As System.Nullable(Of System.Int32), ByVal p_totaldebitamount As System.Nullable(Of System.Decimal), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_calculatedaccint As System.Nullable(Of System.Decimal), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByVal p_penalintamount As System.Nullable(Of System.Decimal), ByVal p_intonintamount As System.Nullable(Of System.Decimal), ByVal p_agentclientid As System.Nullable(Of System.Int32), ByRef p_outloanrepaymentid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal p_remark1 As String, ByVal connectionStringName As String) As System.Data.DataSet

        ' Same database selection as the other procedures: an empty name falls back to the
        ' configured connection string.
        Dim database As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters below are added by name. The names, not the order, must match the procedure's
        ' declared parameters.
        Dim cmd As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_LoanRepaymentTransaction")

        ' Receives the procedure's RETURN status, which is copied back into return_value after
        ' execution unless it is DBNull.
        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Every nullable input follows the same pattern: a value is sent as is, and Nothing
        ' becomes DBNull.Value so the procedure receives SQL NULL instead of treating the
        ' parameter as missing.
        If p_loanaccountid IsNot Nothing Then
            database.AddParameter(cmd, "@p_loanAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanaccountid)
        Else
            database.AddParameter(cmd, "@p_loanAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_loanaccountheadid IsNot Nothing Then
            database.AddParameter(cmd, "@p_loanAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanaccountheadid)
        Else
            database.AddParameter(cmd, "@p_loanAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactiondate IsNot Nothing Then
            database.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            database.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_modeoftransaction IsNot Nothing Then
            database.AddParameter(cmd, "@p_ModeOfTransaction", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_modeoftransaction)
        Else
            database.AddParameter(cmd, "@p_ModeOfTransaction", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Money amounts use DbType.Currency, while the interest rate below uses DbType.Decimal, so
        ' the provider types them differently on the server.
        If p_principalinstallment IsNot Nothing Then
            database.AddParameter(cmd, "@p_principalInstallment", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_principalinstallment)
        Else
            database.AddParameter(cmd, "@p_principalInstallment", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_interestamount IsNot Nothing Then
            database.AddParameter(cmd, "@p_interestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_interestamount)
        Else
            database.AddParameter(cmd, "@p_interestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accumulatedinterestamount IsNot Nothing Then
            database.AddParameter(cmd, "@p_accumulatedInterestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_accumulatedinterestamount)
        Else
            database.AddParameter(cmd, "@p_accumulatedInterestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The rate is sent as Decimal, and its Scale is then set to 2 through IDbDataParameter.
        ' Setting the scale has to come after AddParameter, because the parameter must already
        ' exist in cmd.Parameters for the lookup by name to succeed.
        If p_applicableinterestrate IsNot Nothing Then
            database.AddParameter(cmd, "@p_ApplicableInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_applicableinterestrate)
        Else
            database.AddParameter(cmd, "@p_ApplicableInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Adding decimal places 
        CType(cmd.Parameters("@p_ApplicableInterestRate"), IDbDataParameter).Scale = 2

        If p_debitaccountheadid IsNot Nothing Then
            database.AddParameter(cmd, "@p_debitAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountheadid)
        Else
            database.AddParameter(cmd, "@p_debitAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_debitaccountid IsNot Nothing Then
            database.AddParameter(cmd, "@p_debitAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountid)
        Else
            database.AddParameter(cmd, "@p_debitAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_totaldebitamount IsNot Nothing Then
            database.AddParameter(cmd, "@p_totalDebitAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_totaldebitamount)
        Else
            database.AddParameter(cmd, "@p_totalDebitAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_userid IsNot Nothing Then
            database.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            database.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid IsNot Nothing Then
            database.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            database.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_calculatedaccint IsNot Nothing Then
            database.AddParameter(cmd, "@p_CalculatedAccInt", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_calculatedaccint)
        Else
            database.AddParameter(cmd, "@p_CalculatedAccInt", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The accrued-interest cut-off date is sent as DateTime, with Nothing becoming SQL NULL
        ' like every other optional input.
        If p_accintuptodate IsNot Nothing Then
            database.AddParameter(cmd, "@p_AccIntUptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_accintuptodate)
        Else
            database.AddParameter(cmd, "@p_AccIntUptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_penalintamount IsNot Nothing Then
            database.AddParameter(cmd, "@p_PenalIntAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_penalintamount)
        Else
            database.AddParameter(cmd, "@p_PenalIntAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_intonintamount IsNot Nothing Then
            database.AddParameter(cmd, "@p_IntOnIntAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_intonintamount)
        Else
            database.AddParameter(cmd, "@p_IntOnIntAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_agentclientid IsNot Nothing Then
            database.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            database.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The new repayment id comes back through this InputOutput parameter. The caller's current
        ' value is sent unchanged, even when it is Nothing.
        database.AddParameter(cmd, "@p_OutLoanRepaymentId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outloanrepaymentid)

        ' @error is InputOutput text: the caller's [error] value goes in, and the procedure's
        ' message comes back out.
        database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Variable-length output parameters need an explicit Size, and 2000 is the most characters
        ' of @error text this call can return.
        cmd.Parameters("@error").Size = 2000

        ' The debug flag is optional. Nothing becomes SQL NULL, which leaves the procedure's own
        ' handling of a NULL flag in effect.
        If debug IsNot Nothing Then
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The remark is ANSI text. Nothing is sent as SQL NULL, while an empty string is sent as
        ' an empty string.
        If p_remark1 IsNot Nothing Then
            database.AddParameter(cmd, "@p_Remark1", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remark1)
        Else
            database.AddParameter(cmd, "@p_Remark1", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The parameter size is fixed at 1000, so the provider sends at most 1000 characters of
        ' the remark.
        cmd.Parameters("@p_Remark1").Size = 1000

        ' From here the flow matches the other procedures: set the timeout, execute with or
        ' without the transaction, copy outputs back, then close an owned connection.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds as DataSet

            ' A Nothing transaction lets the library run on its own connection. A supplied
            ' transaction ties this insert to the caller's unit of work.
            If (transaction Is Nothing) Then
                ds = database.ExecuteDataSet(cmd)
            Else
                ds = database.ExecuteDataSet(cmd, transaction)
            End If

            ' The RETURN status is copied only when it is not DBNull, otherwise return_value keeps
            ' the caller's value.
            If Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' The new repayment id replaces p_outloanrepaymentid only when the procedure sets it
            ' to a non-NULL value.
            If Not IsDBNull(database.GetParameterValue(cmd, "@p_OutLoanRepaymentId")) Then
                p_outloanrepaymentid = CType(database.GetParameterValue(cmd, "@p_OutLoanRepaymentId"), System.Nullable(Of System.Int32))
            End If
            ' A NULL @error leaves the caller's [error] unchanged. For example, if the caller
            ' passed an empty string and no error occurred with @error left NULL, [error] is still
            ' an empty string.
            If Not IsDBNull(database.GetParameterValue(cmd, "@error")) Then
                [error] = CType(database.GetParameterValue(cmd, "@error"), String)
            End If

            ' The DataSet carries any rows the procedure selects. The id and error message travel
            ' through the ByRef arguments instead.
            Return ds


        Catch ex as Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction was given, because closing
            ' a transaction's connection would cut off the caller's pending commit or rollback.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    '
    ' Delete a LoanRepayment Transaction.
    '
    Public Shared Function pr_x_LoanRepaymentTransactionDelete(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        ' Runs the delete with no transaction and the default connection string. The procedure's
        ' status and error text come back through the ByRef arguments.
        Dim ds As DataSet = pr_x_LoanRepaymentTransactionDelete(Nothing, return_value, p_loanrepaymentid, p_userid, [error], debug, Nothing)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransactionDelete(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Runs the delete outside any transaction on the named connection string, and falls back
        ' to the default when the name is empty.
        Dim ds As DataSet = pr_x_LoanRepaymentTransactionDelete(Nothing, return_value, p_loanrepaymentid, p_userid, [error], debug, connectionStringName)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransactionDelete(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        ' Runs the delete inside the caller's transaction on the default connection string, so it
        ' commits or rolls back with the caller's other work.
        Dim ds As DataSet = pr_x_LoanRepaymentTransactionDelete(transaction, return_value, p_loanrepaymentid, p_userid, [error], debug, Nothing)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransactionDelete(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet


        ' An empty connection string name resolves to ConfigManager.ConnectionStringName, the same
        ' way as the insert and the suit id check.
        Dim database As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The delete procedure takes only the repayment id, the user id, the error text and the
        ' debug flag.
        Dim cmd As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_LoanRepaymentTransactionDelete")

        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing repayment id is passed as SQL NULL. How the procedure reacts is decided on the
        ' server, and any message comes back through @error.
        If p_loanrepaymentid IsNot Nothing Then
            database.AddParameter(cmd, "@p_LoanRepaymentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanrepaymentid)
        Else
            database.AddParameter(cmd, "@p_LoanRepaymentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_userid IsNot Nothing Then
            database.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            database.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is sent with the caller's current [error] value, with no DBNull mapping, and is
        ' read back after execution.
        database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Sets the output Size so up to 2000 characters of the procedure's message can be
        ' returned.
        cmd.Parameters("@error").Size = 2000

        If debug IsNot Nothing Then
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The shared timeout from configuration applies to the delete as well.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds as DataSet

            If (transaction Is Nothing) Then
                ds = database.ExecuteDataSet(cmd)
            Else
                ds = database.ExecuteDataSet(cmd, transaction)
            End If

            ' Copies back the RETURN status when it is not DBNull, and otherwise leaves
            ' return_value as the caller passed it.
            If Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' The error text replaces [error] only when the procedure returns a non-NULL value.
            If Not IsDBNull(database.GetParameterValue(cmd, "@error")) Then
                [error] = CType(database.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds


        Catch ex as Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed. A caller's transaction connection
            ' stays open.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    '
    ' Post loan repayment transaction.
    '
    Public Shared Function pr_x_LoanRepaymentTransactionPost(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        ' Posts a repayment with no transaction and the default connection string. It forwards
        ' Nothing for both to the overload that takes the transaction and the connection string
        ' name.
        Dim ds As DataSet = pr_x_LoanRepaymentTransactionPost(Nothing, return_value, p_loanrepaymentid, p_userid, p_accintuptodate, [error], debug, Nothing)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransactionPost(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Posts a repayment outside any transaction against the named connection string.
        ' p_accintuptodate is passed through to the fuller overload unchanged.
        Dim ds As DataSet = pr_x_LoanRepaymentTransactionPost(Nothing, return_value, p_loanrepaymentid, p_userid, p_accintuptodate, [error], debug, connectionStringName)
        Return ds
    End Function

    Public Shared Function pr_x_LoanRepaymentTransactionPost(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_loanrepaymentid As System.Nullable(Of System.Int32), ByVal p_userid As System.Nullable(Of System.Int32), ByVal p_accintuptodate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        ' Posts a repayment inside the caller's transaction using the default connection string,
        ' forwarding Nothing as the connection string name.
        Dim ds As DataSet = pr_x_LoanRepaymentTransactionPost(transaction, return_value, p_loanrepaymentid, p_userid, p_accintuptodate, [error], debug, Nothing)
        Return ds
    End Function

End Class
