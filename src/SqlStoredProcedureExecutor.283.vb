Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_getTransactionDebitAmount"

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDebitAmount(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Forwards with no transaction, so this call opens and closes its own connection on
        ' the named database.
        Return pr_x_getTransactionDebitAmount(Nothing, _
            return_value, p_accountid, p_transactionid, p_batchid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no connection name, so the configured default is used to build the
        ' Database. The command itself runs on the transaction's connection.
        Return pr_x_getTransactionDebitAmount(transaction, _
            return_value, p_accountid, p_transactionid, p_batchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' This overload does the work for the other three; they differ only in passing Nothing
        ' for the transaction or the connection name.
        Dim db As Database
        ' A null or empty connection name falls back to ConfigManager.ConnectionStringName, so
        ' passing "" behaves exactly like passing Nothing. Only a non-empty name selects a
        ' different configured database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name and the parameter names below must match what the database
        ' declares for this procedure.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getTransactionDebitAmount")
        ' The value passed for a ReturnValue parameter is not sent to the procedure.
        ' @RETURN_VALUE is only the key used to read the result back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, _
            return_value)

        ' A missing account id is sent as DBNull, so the procedure always receives the
        ' parameter, as SQL NULL, rather than finding it absent.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' A missing transaction id becomes NULL in the same way as the account id.
        If p_transactionid.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_transactionid)
        Else
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        ' A missing batch id is sent as NULL. All three ids go as 32-bit integers.
        If p_batchid.HasValue Then
            db.AddParameter(dbCommand, "@p_batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_batchid)
        Else
            db.AddParameter(dbCommand, "@p_batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' @error is input and output: the caller's current [error] text is sent to the
        ' procedure, and the procedure's text comes back into the same variable.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, _
            [error])
        ' The size must be set after the parameter is added and before execution. It caps the
        ' text returned in @error at 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        ' Without a debug value the procedure receives NULL, not False; it decides what NULL
        ' means.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        Try

            ' The timeout comes from ConfigManager for every call and is set before execution,
            ' so each command uses the configured limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' With no transaction, the block opens a connection for this one call and closes
            ' it again. With a transaction, the command runs on that transaction's connection,
            ' and db only supplies the provider. The transaction must therefore belong to the
            ' same database the connection name points at.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has returned,
            ' because they are filled in once every result set has been consumed. A DBNull
            ' result leaves return_value holding whatever the caller passed in; it is not
            ' reset to Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' When the procedure leaves @error as NULL, [error] keeps the caller's incoming
            ' text. A caller that reuses the variable across calls should clear it first, or
            ' stale text will look like a new error.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            ' The ByRef outputs are assigned only on this success path. If execution throws,
            ' return_value and [error] still hold the caller's values.
            Return results

        Catch ex As System.Exception
            ' Every failure reaches the caller; none is swallowed or turned into a return
            ' code.
            Throw ex
        Finally
            ' Only a connection opened by this call is closed. A caller's transaction keeps
            ' its connection open, so further commands can still run inside it and the caller
            ' decides when to commit or roll back.
            If transaction Is Nothing Then
                ' Connection can be Nothing if execution failed before a connection was
                ' attached, so it is checked before State is read.
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region


#Region "pr_x_getTransactionDebitAmount_v1"

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns> </returns>
    Public Shared Function pr_x_getTransactionDebitAmount_v1(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Uses no transaction and the configured default connection.
        Return pr_x_getTransactionDebitAmount_v1(Nothing, _
        return_value, p_accountid, p_transactionid, p_batchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDebitAmount_v1(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Forwards with no transaction, so the connection opened for this call is closed in
        ' the Finally block.
        Return pr_x_getTransactionDebitAmount_v1(Nothing, _
            return_value, p_accountid, p_transactionid, p_batchid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDebitAmount_v1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no connection name, so the configured default is used. The caller
        ' keeps ownership of the transaction.
        Return pr_x_getTransactionDebitAmount_v1(transaction, _
            return_value, p_accountid, p_transactionid, p_batchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="p_batchid">  input parameter - p_batchid as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDebitAmount_v1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal p_batchid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Takes the same inputs as pr_x_getTransactionDebitAmount but runs the _v1 procedure.
        ' Null handling, output reading and connection closing follow the same rules.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names below must match what pr_x_getTransactionDebitAmount_v1
        ' declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getTransactionDebitAmount_v1")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, _
            return_value)

        ' A missing account id is sent as NULL rather than left out.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' A missing transaction id is sent as NULL.
        If p_transactionid.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_transactionid)
        Else
            db.AddParameter(dbCommand, "@p_TransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        ' A missing batch id is sent as NULL.
        If p_batchid.HasValue Then
            db.AddParameter(dbCommand, "@p_BatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_batchid)
        Else
            db.AddParameter(dbCommand, "@p_BatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' The caller's [error] text goes in and the procedure's text comes back through the
        ' same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, _
            [error])
        ' Set after the parameter is added and before execution; this caps the returned error
        ' text at 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        ' No debug value sends NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                ' Runs on the caller's transaction connection, which stays open after the
                ' call.
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL return value leaves the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' A NULL @error leaves the caller's [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results

        Catch ex As System.Exception
            Throw ex
        Finally
            ' A connection is closed only when this call opened it.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_x_getTransactionDetails"

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <returns> </returns>
    Public Shared Function pr_x_getTransactionDetails(ByRef return_value As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer)) As DataSet
        ' Uses no transaction and the default connection.
        Return pr_x_getTransactionDetails(Nothing, _
        return_value, p_transactionid, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDetails(ByRef return_value As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection, or the default if the name is empty.
        Return pr_x_getTransactionDetails(Nothing, _
            return_value, p_transactionid, connectionStringName)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer)) As DataSet
        ' Runs inside the caller's transaction using the default connection name.
        Return pr_x_getTransactionDetails(transaction, _
            return_value, p_transactionid, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionid">  input parameter - p_transactionid as System.Nullable(Of Integer)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_transactionid As System.Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        ' This procedure takes only a transaction id. There is no @error or @debug parameter,
        ' so the return value is the only status that comes back.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter name below must match what pr_x_getTransactionDetails declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getTransactionDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, _
            return_value)

        ' A missing transaction id is sent as NULL.
        If p_transactionid.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_transactionid)
        Else
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL return value leaves the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            Return results

        Catch ex As System.Exception
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open after the call.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_x_getUnAppliedLedger"

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_detailorconsolidate">  input parameter - p_detailorconsolidate as System.Nullable(Of Boolean)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns> </returns>
    Public Shared Function pr_x_getUnAppliedLedger(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_detailorconsolidate As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Uses no transaction and the default connection.
        Return pr_x_getUnAppliedLedger(Nothing, _
        return_value, p_accountid, p_fromdate, p_todate, p_detailorconsolidate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_detailorconsolidate">  input parameter - p_detailorconsolidate as System.Nullable(Of Boolean)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnAppliedLedger(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_detailorconsolidate As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection, or the default if the name is empty.
        Return pr_x_getUnAppliedLedger(Nothing, _
            return_value, p_accountid, p_fromdate, p_todate, p_detailorconsolidate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_detailorconsolidate">  input parameter - p_detailorconsolidate as System.Nullable(Of Boolean)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnAppliedLedger(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_detailorconsolidate As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction using the default connection name.
        Return pr_x_getUnAppliedLedger(transaction, _
            return_value, p_accountid, p_fromdate, p_todate, p_detailorconsolidate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_detailorconsolidate">  input parameter - p_detailorconsolidate as System.Nullable(Of Boolean)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnAppliedLedger(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_detailorconsolidate As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Each of the four filters may be Nothing and is then sent as NULL; this code applies
        ' no defaults and does not check that p_fromdate is not after p_todate.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names below must match what pr_x_getUnAppliedLedger declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getUnAppliedLedger")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, _
            return_value)

        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' Dates are sent as DbType.DateTime, time part included. A date-only value therefore
        ' goes as midnight.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' p_todate is passed as given; this code does not adjust it to cover the whole day.
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' The detail-or-consolidate flag goes as a Boolean. When it is Nothing the procedure
        ' receives NULL, not False.
        If p_detailorconsolidate.HasValue Then
            db.AddParameter(dbCommand, "@p_detailOrConsolidate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_detailorconsolidate)
        Else
            db.AddParameter(dbCommand, "@p_detailOrConsolidate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' The caller's [error] text goes in and the procedure's text comes back through the
        ' same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, _
            [error])
        ' Must follow AddParameter and precede execution; this caps the returned error text at
        ' 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        ' The debug parameter for this procedure is named "@debug" and is bound under that
        ' name.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL return value leaves the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' A NULL @error leaves the caller's [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results

        Catch ex As System.Exception
            Throw ex
        Finally
            ' A connection is closed only when this call opened it.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_x_getUnPassedTransactionDebitAmount"

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionnumber">  input parameter - p_transactionnumber as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns> </returns>
    Public Shared Function pr_x_getUnPassedTransactionDebitAmount(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionnumber As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Uses no transaction and the default connection.
        Return pr_x_getUnPassedTransactionDebitAmount(Nothing, _
        return_value, p_accountid, p_transactionnumber, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionnumber">  input parameter - p_transactionnumber as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnPassedTransactionDebitAmount(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionnumber As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection, or the default if the name is empty.
        Return pr_x_getUnPassedTransactionDebitAmount(Nothing, _
            return_value, p_accountid, p_transactionnumber, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionnumber">  input parameter - p_transactionnumber as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnPassedTransactionDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionnumber As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction using the default connection name.
        Return pr_x_getUnPassedTransactionDebitAmount(transaction, _
            return_value, p_accountid, p_transactionnumber, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_accountid">  input parameter - p_accountid as System.Nullable(Of Integer)</param>
    ''' <param name="p_transactionnumber">  input parameter - p_transactionnumber as System.Nullable(Of Integer)</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnPassedTransactionDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_transactionnumber As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' The account and transaction number may each be Nothing and are then sent as NULL.
        ' The status comes back through both the return value and @error.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names below must match what pr_x_getUnPassedTransactionDebitAmount
        ' declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getUnPassedTransactionDebitAmount")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, _
            return_value)

        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' A transaction number, not a transaction id, is sent here as a 32-bit integer.
        ' Nothing becomes NULL.
        If p_transactionnumber.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_transactionnumber)
        Else
            db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If


        ' The caller's [error] text goes in and the procedure's text comes back through the
        ' same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, _
            [error])
        ' Must follow AddParameter and precede execution; this caps the returned error text at
        ' 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        ' No debug value sends NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, _
                System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL return value leaves the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' A NULL @error leaves the caller's [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results

        Catch ex As System.Exception
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open after the call.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_x_getUnRealisedLedgerEntries"

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_entrytype">  input parameter - p_entrytype as System.String</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns> </returns>
    Public Shared Function pr_x_getUnRealisedLedgerEntries(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_entrytype As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and no connection name, so the default connection is
        ' opened and closed for this call. p_entrytype is passed on unchanged, Nothing
        ' included.
        Return pr_x_getUnRealisedLedgerEntries(Nothing, _
        return_value, p_fromdate, p_todate, p_entrytype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_entrytype">  input parameter - p_entrytype as System.String</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">name of  connection string to use</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnRealisedLedgerEntries(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_entrytype As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction, using the named connection, or the default if the name
        ' is empty.
        Return pr_x_getUnRealisedLedgerEntries(Nothing, _
            return_value, p_fromdate, p_todate, p_entrytype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' .Net BluePrints Data Access Application Block - Generated Stored Procedure Execution Method
    ''' </summary>
    ''' <param name="transaction">Transaction to use</param>
    ''' <param name="return_value">  output parameter - return_value as System.Nullable(Of Integer)</param>
    ''' <param name="p_fromdate">  input parameter - p_fromdate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_todate">  input parameter - p_todate as System.Nullable(Of DateTime)</param>
    ''' <param name="p_entrytype">  input parameter - p_entrytype as System.String</param>
    ''' <param name="error">  output parameter - error as System.String</param>
    ''' <param name="debug">  input parameter - debug as System.Nullable(Of Boolean)</param>
    ''' <returns></returns>
    Public Shared Function pr_x_getUnRealisedLedgerEntries(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_entrytype As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction with no connection name, so the default name
        ' chooses the provider. The transaction's connection is left open.
        Return pr_x_getUnRealisedLedgerEntries(transaction, _
            return_value, p_fromdate, p_todate, p_entrytype, [error], debug, Nothing)
    End Function
#End Region

End Class
