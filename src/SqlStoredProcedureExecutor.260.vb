' Wraps stored procedures in typed shared functions, one family of overloads per procedure, as
' part of the SqlStoredProcedureExecutor partial class. Each full overload gets an Enterprise
' Library Database from an explicit connection string name or from the ConfigManager default. It
' then builds a stored-procedure DbCommand and adds a return-value slot, the typed inputs, an
' in-out @error text and a @debug flag, and runs the command with ExecuteDataSet. After execution,
' the non-null return value and @error text are copied back through the ByRef arguments, and the
' filled DataSet is returned. Shorter overloads only supply Nothing for the transaction, the
' connection string name or both, and forward to the full one. Without a transaction, the finally
' block closes any connection the command still holds open; with one, the connection is left to
' the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_UnAppliedLedgerSave with ten typed inputs. Passing a transaction enlists the call
    ''' in it, and the caller then owns the connection; passing Nothing lets the library open its
    ''' own. return_value and error are ByRef and change only when the procedure sends back non-null
    ''' values; otherwise they keep what the caller passed in.
    ''' </summary>
    Public Shared Function pr_x_UnAppliedLedgerSave(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_unappliedledgerid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_unapplieddescriptionid As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of Date), ByVal p_transactiontype As System.Nullable(Of Boolean), ByVal p_transactionamount As System.Nullable(Of Decimal), ByVal p_remarks As [String], ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        ' Nothing and "" both select the configured default name, so the two behave the same. Any
        ' other text must name a connection string that DatabaseFactory can resolve.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is the command text, and parameters bind by name, so each name added
        ' below must match a parameter the procedure declares.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_UnAppliedLedgerSave")
        ' The value given for a ReturnValue parameter is not sent to the server. The slot only
        ' receives the integer the procedure returns, which is read back after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
        ' Every nullable input follows the same rule: a value is sent as it is, and an empty
        ' Nullable is sent as DBNull so the procedure receives SQL NULL. For example,
        ' p_unappliedledgerid = Nothing sends NULL, while p_unappliedledgerid = 42 sends 42.
        If p_unappliedledgerid.HasValue Then
            db.AddParameter(command, "@p_UnAppliedLedgerId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_unappliedledgerid)
        Else
            db.AddParameter(command, "@p_UnAppliedLedgerId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_accountid.HasValue Then
            db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_unapplieddescriptionid.HasValue Then
            db.AddParameter(command, "@p_UnAppliedDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_unapplieddescriptionid)
        Else
            db.AddParameter(command, "@p_UnAppliedDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' The date goes as DbType.DateTime, so the time part of p_transactiondate travels with the
        ' day.
        If p_transactiondate.HasValue Then
            db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' True, False and Nothing reach the procedure as three distinct inputs: true, false and
        ' NULL.
        If p_transactiontype.HasValue Then
            db.AddParameter(command, "@p_TransactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(command, "@p_TransactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' The amount is declared as DbType.Currency rather than DbType.Decimal. A change to the
        ' procedure's parameter type has to be mirrored here.
        If p_transactionamount.HasValue Then
            db.AddParameter(command, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(command, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' Strings are tested with Is Nothing rather than IsNullOrEmpty. An empty string is sent as
        ' an empty string, and only Nothing becomes NULL.
        If Not p_remarks Is Nothing Then
            db.AddParameter(command, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(command, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after the branch, so it applies in both the value case and the DBNull
        ' case. Remarks are declared as 200 characters for this call.
        command.Parameters("@p_Remarks").Size = 200
    
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_userid.HasValue Then
            db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' @error is in-out: the caller's current text is sent in and, after execution, replaced by
        ' whatever the procedure writes back, unless that is NULL.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output string parameters need an explicit size to hold the returned text. Here 4000 sets
        ' the longest message the caller can receive.
        command.Parameters("@error").Size = 4000
    
        ' The debug flag follows the nullable rule too, so Nothing sends NULL rather than False.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' Every step that touches the server sits inside this Try, so the Finally close also runs
        ' when execution throws.
        Try
            ' The timeout comes from ConfigManager and is the same for every procedure here. It is
            ' set before execution so it governs the whole run.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, ExecuteDataSet runs the command on a connection the library
            ' supplies.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                ' With a transaction, the command runs on that transaction's connection, so its
                ' work commits or rolls back together with the caller's other statements.
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If
    
            ' Output and return values are read only after ExecuteDataSet has finished filling the
            ' DataSet. The DBNull check keeps a NULL from being assigned: if the caller passed 5
            ' and the parameter comes back DBNull, return_value stays 5; if it comes back 0,
            ' return_value becomes 0.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' The same rule applies to the message: a NULL @error leaves the caller's string as it
            ' was. A caller that reuses the variable across calls should clear it first to tell a
            ' new message from an old one.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            ' The DataSet holds one table for each result set the procedure selects, and has no
            ' tables if it selects nothing.
            Return returnDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was passed. Closing it while
            ' a transaction is in use would cut off the caller's open transaction.
            If transaction Is Nothing Then
                ' The Nothing and Open checks make the close a no-op when no connection is
                ' attached or it is already closed, including when execution failed early.
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' The shortest overload uses no transaction and the default connection string, so the call
    ''' runs on its own connection.
    ''' </summary>
    Public Shared Function pr_x_UpdateAccountId(ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateAccountId(Nothing, return_value, p_casesuitid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses a named connection string without a transaction; Nothing or "" for the name still falls
    ''' back to the default.
    ''' </summary>
    Public Shared Function pr_x_UpdateAccountId(ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_UpdateAccountId(Nothing, return_value, p_casesuitid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The Database that builds the command comes from the
    ''' default name, while execution uses the transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_UpdateAccountId(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateAccountId(transaction, return_value, p_casesuitid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The full overload for pr_x_UpdateAccountId takes a single case-suit key. It follows the same
    ''' build, execute and copy-back flow as the ledger save above.
    ''' </summary>
    Public Shared Function pr_x_UpdateAccountId(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter order repeats the common pattern: the return slot first, then the inputs,
        ' then @error and @debug.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_UpdateAccountId")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
        ' A missing case-suit id is sent as NULL, not 0, so "no value" and a real id stay distinct
        ' at the procedure.
        If p_casesuitid.HasValue Then
            db.AddParameter(command, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_casesuitid)
        Else
            db.AddParameter(command, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
    
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If
    
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return returnDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the default connection string and no transaction, so the call opens and closes its own
    ''' connection.
    ''' </summary>
    Public Shared Function pr_x_UpdateHOWorkingDate(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateHOWorkingDate(Nothing, return_value, p_orgelementid, p_userid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_UpdateHOWorkingDate(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_UpdateHOWorkingDate(Nothing, return_value, p_orgelementid, p_userid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_UpdateHOWorkingDate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateHOWorkingDate(transaction, return_value, p_orgelementid, p_userid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_UpdateHOWorkingDate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_UpdateHOWorkingDate")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
        If p_orgelementid.HasValue Then
            ' These parameter names use a different letter case from the ledger save's names.
            ' Because binding is by name, edits must keep the spelling this procedure declares.
            db.AddParameter(command, "@p_orgelementid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgelementid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_userid.HasValue Then
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
    
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If
    
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return returnDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the default connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_x_UpdateRealisedLedgerEntries(ByRef return_value As System.Nullable(Of Integer), ByVal p_ledgerids As [String], ByVal p_chequenumber As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateRealisedLedgerEntries(Nothing, return_value, p_ledgerids, p_chequenumber, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_UpdateRealisedLedgerEntries(ByRef return_value As System.Nullable(Of Integer), ByVal p_ledgerids As [String], ByVal p_chequenumber As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_UpdateRealisedLedgerEntries(Nothing, return_value, p_ledgerids, p_chequenumber, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_UpdateRealisedLedgerEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_ledgerids As [String], ByVal p_chequenumber As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateRealisedLedgerEntries(transaction, return_value, p_ledgerids, p_chequenumber, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The full overload for pr_x_UpdateRealisedLedgerEntries receives the ledger ids as one string
    ''' rather than a list, so the caller joins them before the call.
    ''' </summary>
    Public Shared Function pr_x_UpdateRealisedLedgerEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_ledgerids As [String], ByVal p_chequenumber As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_UpdateRealisedLedgerEntries")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
        ' Only Nothing becomes NULL here; an empty id string is sent as an empty string.
        If Not p_ledgerids Is Nothing Then
            db.AddParameter(command, "@p_LedgerIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ledgerids)
        Else
            db.AddParameter(command, "@p_LedgerIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Input text longer than the declared size is cut to that size when sent, so a joined id
        ' list must fit in 4000 characters.
        command.Parameters("@p_LedgerIds").Size = 4000
    
        If Not p_chequenumber Is Nothing Then
            db.AddParameter(command, "@p_ChequeNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(command, "@p_ChequeNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The cheque number is limited to 50 characters by the same rule; longer text is cut when
        ' sent.
        command.Parameters("@p_ChequeNumber").Size = 50
    
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
    
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If
    
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return returnDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the default connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_x_UpdateStockPenaltyHistory(ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateStockPenaltyHistory(Nothing, return_value, p_startdate, p_enddate, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_UpdateStockPenaltyHistory(ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_UpdateStockPenaltyHistory(Nothing, return_value, p_startdate, p_enddate, p_accountheadid, p_accountid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_UpdateStockPenaltyHistory(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_UpdateStockPenaltyHistory(transaction, return_value, p_startdate, p_enddate, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The full overload for pr_x_UpdateStockPenaltyHistory takes a date range, one account head id
    ''' and account ids as text.
    ''' </summary>
    Public Shared Function pr_x_UpdateStockPenaltyHistory(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_UpdateStockPenaltyHistory")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
        ' Each end of the range is optional on its own. For example, a start date with p_enddate =
        ' Nothing sends the date and a NULL end.
        If p_startdate.HasValue Then
            db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
        Else
            db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_enddate.HasValue Then
            db.AddParameter(command, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
        Else
            db.AddParameter(command, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        ' p_accountid is a string here, while the ledger save takes an Integer account id. It
        ' follows the string rule, so only Nothing becomes NULL.
        If Not p_accountid Is Nothing Then
            db.AddParameter(command, "@p_accountid", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountid", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The 4000 size bounds the account id text the same way the ledger id list is bounded, so
        ' a longer value is cut when sent.
        command.Parameters("@p_accountid").Size = 4000
    
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
    
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
    
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If
    
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return returnDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Follows the same forwarding pattern: no transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_billCollectionDelete(ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_billCollectionDelete(Nothing, return_value, p_billcollectionid, [error], debug, Nothing)
    End Function

End Class
