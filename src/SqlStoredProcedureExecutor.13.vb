' Runs a set of database stored procedures as shared functions, each returning the result sets as
' a DataSet and copying return and output values back into ByRef arguments. Most procedures come
' with short overloads that forward to a full overload taking a DbTransaction and a connection
' string name, passing Nothing for whichever the caller left out. A full overload resolves the
' Database, builds a stored procedure command, binds each argument with empty Nullables turned
' into DBNull, applies the configured timeout, and runs either on its own connection or inside the
' caller's transaction. It then reads the outputs back. The only shared inputs are ConfigManager's
' default connection string name and command timeout, which are read on every call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Custom Methods"

    ''' <summary>
    ''' Executes 'Pr_x_GetBackDatedEntries'
    ''' </summary>
    Public Shared Function Pr_x_GetBackDatedEntries(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef p_out_totalcreditamount As Nullable(Of Int32), ByRef p_out_totaldebitamount As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Picks the Database. When connectionStringName is Nothing or empty, the name from
        ' ConfigManager.ConnectionStringName is used; otherwise DatabaseFactory looks up the given
        ' name. A caller-supplied name therefore has to exist among the configured connection
        ' strings, or creation fails before any command is built.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is created as a stored procedure call, so only the procedure name and its
        ' parameters are sent. The parameters are added in the order the code lists them.
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetBackDatedEntries")
        ' A ReturnValue parameter ignores the value passed in, so return_value only fills the slot
        ' here. The procedure's integer RETURN result is read back from this parameter after
        ' execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An empty Nullable would box to Nothing, and ADO.NET treats an input parameter whose
        ' value is Nothing as not supplied rather than as SQL NULL. Sending DBNull.Value makes a
        ' missing date reach the procedure as NULL.
        If p_transactiondate.HasValue = True Then
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Sent as InputOutput, so the caller's current value goes in and is replaced afterwards
        ' only if the procedure leaves a non-null value. Passing 0 and getting 1500 back sets
        ' p_out_totalcreditamount to 1500, while a NULL result keeps 0.
        db.AddParameter(cmd, "@p_Out_TotalCreditAmount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalcreditamount)

        ' The debit total follows the same in-and-out rule as the credit total.
        db.AddParameter(cmd, "@p_Out_TotalDebitAmount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totaldebitamount)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size so the provider can hold the
        ' returned text; without it the provider can reject the command. With 4000, any longer
        ' message from the procedure is cut to 4000 characters.
        cmd.Parameters("@error").Size = 4000

        ' Same null-to-DBNull rule as the date: an unset debug flag is passed as NULL rather than
        ' as False.
        If debug.HasValue = True Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on every call and is measured in seconds by
            ' ADO.NET. Setting it inside Try means the Finally below still runs if this assignment
            ' throws.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, ExecuteDataSet opens and closes a connection of its own. With
            ' one, the command joins the caller's transaction on its connection, so commit,
            ' rollback and closing stay with the caller.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(cmd)
            Else
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has filled every result set,
            ' because the provider fills output and return parameters once the results have been
            ' consumed. Each value is fetched twice, once to test for DBNull and once to convert.
            ' A DBNull leaves the ByRef argument as the caller passed it.
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@p_Out_TotalCreditAmount"))) Then
                p_out_totalcreditamount = CType(db.GetParameterValue(cmd, "@p_Out_TotalCreditAmount"), Nullable(Of Int32))
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@p_Out_TotalDebitAmount"))) Then
                p_out_totaldebitamount = CType(db.GetParameterValue(cmd, "@p_Out_TotalDebitAmount"), Nullable(Of Int32))
            End If
            ' The error text is copied back only when it is non-null, so a procedure that never
            ' sets @error hands the caller back its own input string.
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            ' Any failure from execution is passed on to the caller. Because the ByRef outputs are
            ' assigned only after a successful run, they keep their input values when this path is
            ' taken.
            Throw ex
        Finally
            ' Cleanup is skipped entirely when a transaction was given, because closing that
            ' connection would cut off the caller's open transaction. Otherwise the connection is
            ' closed only if it exists and is still open, so a missing or already-closed
            ' connection is left alone.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetBalanceReport'
    ''' </summary>
    Public Shared Function Pr_x_GetBalanceReport(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_balanceday As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_financialyearid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwards with Nothing for both the transaction and the connection name, so the default
        ' configured database is used on its own connection. return_value and [error] are passed
        ' ByRef through the chain, which is how outputs from the full overload reach this caller.
        Dim results As DataSet = Pr_x_GetBalanceReport(Nothing, return_value, p_fromdate, p_todate, p_balanceday, p_accountheadid, p_financialyearid, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetBalanceReport'
    ''' </summary>
    Public Shared Function Pr_x_GetBalanceReport(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_balanceday As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_financialyearid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Keeps the caller's connection string name but passes no transaction. An empty name still
        ' falls back to the configured default in the full overload.
        Dim results As DataSet = Pr_x_GetBalanceReport(Nothing, return_value, p_fromdate, p_todate, p_balanceday, p_accountheadid, p_financialyearid, [error], debug, connectionStringName)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetBalanceReport'
    ''' </summary>
    Public Shared Function Pr_x_GetBalanceReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_balanceday As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_financialyearid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction while leaving the connection name Nothing. The
        ' Database object therefore comes from the default configured name, even though the
        ' command executes on the transaction's connection.
        Dim results As DataSet = Pr_x_GetBalanceReport(transaction, return_value, p_fromdate, p_todate, p_balanceday, p_accountheadid, p_financialyearid, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetBalanceReport'
    ''' </summary>
    Public Shared Function Pr_x_GetBalanceReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_balanceday As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_financialyearid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This procedure takes five optional filters and returns no totals, so beyond the result
        ' sets only the return value and @error are read back.
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetBalanceReport")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each of the five inputs is bound separately with the same rule: a value passes through,
        ' and an empty Nullable becomes SQL NULL. For example, setting p_fromdate and leaving
        ' p_todate empty sends a start date with @p_ToDate as NULL.
        If p_fromdate.HasValue = True Then
            db.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate.HasValue = True Then
            db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @p_BalanceDay, @p_AccountHeadId and @p_FinancialYearId are all bound as Int32, so the
        ' procedure receives integers or NULL, never text.
        If p_balanceday.HasValue = True Then
            db.AddParameter(cmd, "@p_BalanceDay", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_balanceday)
        Else
            db.AddParameter(cmd, "@p_BalanceDay", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid.HasValue = True Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_financialyearid.HasValue = True Then
            db.AddParameter(cmd, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(cmd, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set by looking the parameter up by name after adding it, so the name here
        ' must equal the one just passed to AddParameter.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(cmd)
            Else
                ' Inside a transaction, the Finally block below leaves the connection open for the
                ' caller.
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Only two outputs exist for this procedure, and each one keeps the caller's value
            ' when the procedure returns NULL.
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCaseSuitDetail'
    ''' </summary>
    Public Shared Function Pr_x_GetCaseSuitDetail(ByRef return_value As Nullable(Of Int32), ByVal p_casesuitid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Shortest form: default database, no transaction and no connection name. A Nothing
        ' p_casesuitid is sent to the procedure as NULL by the full overload.
        Dim results As DataSet = Pr_x_GetCaseSuitDetail(Nothing, return_value, p_casesuitid, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCaseSuitDetail'
    ''' </summary>
    Public Shared Function Pr_x_GetCaseSuitDetail(ByRef return_value As Nullable(Of Int32), ByVal p_casesuitid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same as the shortest form, but lets the caller choose a configured connection string.
        Dim results As DataSet = Pr_x_GetCaseSuitDetail(Nothing, return_value, p_casesuitid, [error], debug, connectionStringName)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCaseSuitDetail'
    ''' </summary>
    Public Shared Function Pr_x_GetCaseSuitDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_casesuitid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Carries the caller's transaction into the full overload, which then neither opens nor
        ' closes a connection of its own.
        Dim results As DataSet = Pr_x_GetCaseSuitDetail(transaction, return_value, p_casesuitid, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCaseSuitDetail'
    ''' </summary>
    Public Shared Function Pr_x_GetCaseSuitDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_casesuitid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetCaseSuitDetail")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing id is sent as NULL, not as 0.
        If p_casesuitid.HasValue = True Then
            db.AddParameter(cmd, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_casesuitid)
        Else
            db.AddParameter(cmd, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(cmd)
            Else
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCntrInNHFCol'
    ''' </summary>
    Public Shared Function Pr_x_GetCntrInNHFCol(ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32)) As DataSet

        ' This procedure has no @error or debug parameters, so its overloads carry only the return
        ' value and one id.
        Dim results As DataSet = Pr_x_GetCntrInNHFCol(Nothing, return_value, p_nhfcollectionid, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCntrInNHFCol'
    ''' </summary>
    Public Shared Function Pr_x_GetCntrInNHFCol(ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim results As DataSet = Pr_x_GetCntrInNHFCol(Nothing, return_value, p_nhfcollectionid, connectionStringName)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCntrInNHFCol'
    ''' </summary>
    Public Shared Function Pr_x_GetCntrInNHFCol(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32)) As DataSet

        ' Passes the caller's transaction. p_nhfcollectionid may be Nothing and then reaches the
        ' procedure as NULL.
        Dim results As DataSet = Pr_x_GetCntrInNHFCol(transaction, return_value, p_nhfcollectionid, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetCntrInNHFCol'
    ''' </summary>
    Public Shared Function Pr_x_GetCntrInNHFCol(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command has just two parameters, the return slot and @p_NHFCollectionId; nothing
        ' else is bound or read back.
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetCntrInNHFCol")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_nhfcollectionid.HasValue = True Then
            db.AddParameter(cmd, "@p_NHFCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_nhfcollectionid)
        Else
            db.AddParameter(cmd, "@p_NHFCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(cmd)
            Else
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            ' The return value is the only output. When it is DBNull, return_value keeps whatever
            ' the caller passed; for example, Nothing stays Nothing.
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Executes 'pr_x_GetCumulativeTransactionByDate'
    ''' </summary>
    Public Shared Function pr_x_GetCumulativeTransactionByDate(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Default database and no transaction. Both inputs may be Nothing and are then sent as
        ' NULL.
        Dim results As DataSet = pr_x_GetCumulativeTransactionByDate(Nothing, return_value, p_orgelementid, p_transactiondate, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'pr_x_GetCumulativeTransactionByDate'
    ''' </summary>
    Public Shared Function pr_x_GetCumulativeTransactionByDate(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim results As DataSet = pr_x_GetCumulativeTransactionByDate(Nothing, return_value, p_orgelementid, p_transactiondate, [error], debug, connectionStringName)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'pr_x_GetCumulativeTransactionByDate'
    ''' </summary>
    Public Shared Function pr_x_GetCumulativeTransactionByDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Transaction overload that uses the default connection name.
        Dim results As DataSet = pr_x_GetCumulativeTransactionByDate(transaction, return_value, p_orgelementid, p_transactiondate, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'pr_x_GetCumulativeTransactionByDate'
    ''' </summary>
    Public Shared Function pr_x_GetCumulativeTransactionByDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetCumulativeTransactionByDate")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_orgelementid.HasValue = True Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' DbType.DateTime carries the whole value, so any time of day on p_transactiondate is sent
        ' along with the date. An empty value is sent as NULL.
        If p_transactiondate.HasValue = True Then
            db.AddParameter(cmd, "@p_transactiondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_transactiondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(cmd)
            Else
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' After a successful call the caller has three results: the DataSet, return_value and
            ' [error]. The last two are updated only when the procedure left them non-null.
            If (Not Information.IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                ' Closing is limited to calls that opened their own connection, matching the other
                ' full overloads.
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetDDPOTransactionDetails'
    ''' </summary>
    Public Shared Function Pr_x_GetDDPOTransactionDetails(ByRef return_value As Nullable(Of Int32), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_instrumentnumber As Nullable(Of Int32), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_hideexisting As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and no connection name. The two Boolean flags and the
        ' instrument number and date are passed on unchanged as Nullable values.
        Dim results As DataSet = Pr_x_GetDDPOTransactionDetails(Nothing, return_value, p_isdemanddraft, p_instrumentnumber, p_instrumentdate, p_hideexisting, [error], debug, Nothing)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetDDPOTransactionDetails'
    ''' </summary>
    Public Shared Function Pr_x_GetDDPOTransactionDetails(ByRef return_value As Nullable(Of Int32), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_instrumentnumber As Nullable(Of Int32), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_hideexisting As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Passes the caller's connection string name along with every other argument, still
        ' without a transaction.
        Dim results As DataSet = Pr_x_GetDDPOTransactionDetails(Nothing, return_value, p_isdemanddraft, p_instrumentnumber, p_instrumentdate, p_hideexisting, [error], debug, connectionStringName)

        Return results
    End Function

    ''' <summary>
    ''' Executes 'Pr_x_GetDDPOTransactionDetails'
    ''' </summary>
    Public Shared Function Pr_x_GetDDPOTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_instrumentnumber As Nullable(Of Int32), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_hideexisting As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passes the caller's transaction and Nothing for the connection string name. return_value
        ' and [error] are ByRef here too, so values set by the full overload flow back to the
        ' caller.
        Dim results As DataSet = Pr_x_GetDDPOTransactionDetails(transaction, return_value, p_isdemanddraft, p_instrumentnumber, p_instrumentdate, p_hideexisting, [error], debug, Nothing)

        Return results
    End Function

#End Region

End Class
