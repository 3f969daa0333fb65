' Runs SQL stored procedures through the Enterprise Library data access block, giving each one a
' group of overloads that returns a DataSet. The shorter overloads forward to the overload that
' takes both a transaction and a connection string name, passing Nothing for whichever they leave
' out. That full overload picks the database, builds the command, binds the arguments (sending
' DBNull for Nothing inputs), executes inside or outside the caller's transaction, and copies
' output values back into the ByRef arguments. ConfigManager supplies the shared default
' connection name and command timeout. Option Strict Off lets the file use implicit narrowing
' conversions.
Option Strict Off
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_getLoanRepaymentTransactionDetails"

    '''<summary>
    '''pr_x_getLoanRepaymentTransactionDetails
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_loanrepaymentid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getLoanRepaymentTransactionDetails(ByRef return_value As System.Nullable(Of Integer), p_loanrepaymentid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Passing Nothing as the transaction makes the full overload run on its own connection and
        ' close that connection afterwards. Because return_value and error are ByRef here and in
        ' the callee, any output the procedure writes reaches this caller's variables.
        Dim ds As DataSet = pr_x_getLoanRepaymentTransactionDetails(Nothing, return_value, p_loanrepaymentid, [error], debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getLoanRepaymentTransactionDetails
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_loanrepaymentid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getLoanRepaymentTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_loanrepaymentid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' A Nothing connection name makes the full overload use
        ' ConfigManager.ConnectionStringName. When a transaction is supplied, the library runs the
        ' command on the transaction's connection.
        Dim ds As DataSet = pr_x_getLoanRepaymentTransactionDetails(transaction, return_value, p_loanrepaymentid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getLoanRepaymentTransactionDetails
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_loanrepaymentid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getLoanRepaymentTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_loanrepaymentid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' Nothing and "" are handled alike, so passing "" selects the configured default rather
        ' than failing on a blank name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is built as a stored procedure call, so this string must match the
        ' procedure's name in the database.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getLoanRepaymentTransactionDetails")

        ' With ParameterDirection.ReturnValue the incoming return_value is not sent; the parameter
        ' only reserves a slot that the server fills with the procedure's RETURN code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A Nothing argument becomes DBNull.Value because ADO.NET treats a parameter whose Value
        ' is null as not supplied. A procedure parameter without a default would then raise an
        ' error instead of receiving NULL.
        If p_loanrepaymentid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_loanRepaymentId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_loanrepaymentid)
        Else
            db.AddParameter(dbCommand, "@p_loanRepaymentId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput sends the caller's current error text in and lets the procedure overwrite
        ' it. Unlike the other inputs, the string is bound as is, without a DBNull substitution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' SqlClient needs an explicit size for a variable-length output parameter. It rejects a
        ' size of 0, and any text the procedure writes beyond 4000 characters is cut off.
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from shared configuration and applies only to this command. A slow
            ' procedure fails with a timeout exception, which reaches the caller through the
            ' rethrow below.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, ExecuteDataSet opens a connection for this call. With one, it
            ' uses the transaction's connection so the read sees the transaction's uncommitted
            ' work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values can only be read once the result sets have been fully read,
            ' which ExecuteDataSet has done by this point. The DBNull check keeps the caller's
            ' previous value when no value came back.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' GetParameterValue returns a boxed Int32, which CType turns into Nullable(Of
                ' Integer). For example, a procedure ending with RETURN 0 leaves return_value = 0.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' If the procedure leaves @error NULL, the caller's variable keeps the text it passed
            ' in rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Returning from inside Try still runs the Finally block first, so the connection is
            ' closed before the caller receives the DataSet.
            Return ds
        Catch err As Exception
            ' The output arguments are assigned only after a successful execution. If the call
            ' fails, return_value and error keep the values the caller passed in when the
            ' exception propagates.
            Throw err
        Finally
            ' The connection is closed only when this method owns it. Closing a transaction's
            ' connection would end the caller's transaction, so with a transaction the connection
            ' is left open for the caller to commit or roll back.
            If transaction Is Nothing Then
                ' The Nothing check guards against a command that never had a connection attached.
                ' The Open check avoids closing one that the library has already closed.
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_x_getManyBatchDebitAmount"

    '''<summary>
    '''pr_x_getManyBatchDebitAmount
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getManyBatchDebitAmount(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' This overload supplies neither a transaction nor a connection name. The call therefore
        ' runs on its own connection against the configured default database.
        Dim ds As DataSet = pr_x_getManyBatchDebitAmount(Nothing, return_value, p_accountid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getManyBatchDebitAmount
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getManyBatchDebitAmount(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Only the connection name is passed on. An empty or Nothing name still falls back to the
        ' configured default in the full overload.
        Dim ds As DataSet = pr_x_getManyBatchDebitAmount(Nothing, return_value, p_accountid, [error], debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getManyBatchDebitAmount
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getManyBatchDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing a transaction with a Nothing connection name means the default database object
        ' is built while the command runs on the transaction's connection.
        Dim ds As DataSet = pr_x_getManyBatchDebitAmount(transaction, return_value, p_accountid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getManyBatchDebitAmount
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getManyBatchDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' The database is chosen the same way as in the other procedures: a named connection if
        ' one is given, otherwise ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getManyBatchDebitAmount")

        ' The return slot is declared first, but SqlClient binds stored procedure parameters by
        ' name, so the procedure sees them by their names rather than their order.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' For example, p_accountid = 42 sends 42, while Nothing sends DBNull, and the procedure
        ' receives NULL for @p_accountId.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text goes in as the starting value of @error and may be replaced
        ' after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The size must be set after AddParameter has added the parameter, since the indexer looks
        ' it up by name and would fail if @error were not yet in the collection.
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            ' The boolean flag is passed straight to the procedure. What it changes is decided by
            ' the procedure, not by this code.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' This shares the same configured timeout as every other procedure in this class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The choice of ExecuteDataSet overload is the only place where the transaction
            ' affects how the command itself runs.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is read back only after the DataSet is filled, so it reflects the
            ' finished execution.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' @error is copied back when the procedure set it to something other than NULL. An
            ' empty string returned by the procedure does replace the caller's text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Result sets come back as tables of the DataSet in the order the procedure produces
            ' them.
            Return ds
        Catch err As Exception
            Throw err
        Finally
            ' The connection is closed here only when no transaction was given, which keeps the
            ' caller's transaction usable.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_x_getNHFDataFileLog"

    '''<summary>
    '''pr_x_getNHFDataFileLog
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_nhfcolid">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNHFDataFileLog(ByRef return_value As System.Nullable(Of Integer), p_nhfcolid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean)) As DataSet

        ' This procedure has no error parameter, so its overloads carry only return_value as a
        ' ByRef output.
        Dim ds As DataSet = pr_x_getNHFDataFileLog(Nothing, return_value, p_nhfcolid, debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNHFDataFileLog
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_nhfcolid">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNHFDataFileLog(ByRef return_value As System.Nullable(Of Integer), p_nhfcolid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' The connection name is forwarded unchanged. Nothing or "" selects the configured default
        ' database.
        Dim ds As DataSet = pr_x_getNHFDataFileLog(Nothing, return_value, p_nhfcolid, debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNHFDataFileLog
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_nhfcolid">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNHFDataFileLog(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_nhfcolid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean)) As DataSet

        ' The transaction is forwarded with a Nothing connection name, so the default database
        ' settings are used.
        Dim ds As DataSet = pr_x_getNHFDataFileLog(transaction, return_value, p_nhfcolid, debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNHFDataFileLog
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_nhfcolid">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNHFDataFileLog(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_nhfcolid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The name is passed to GetStoredProcCommand, which sets the command up as a stored
        ' procedure call.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getNHFDataFileLog")

        ' Here the return code is the only value read back from the server besides the DataSet.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A Nothing id is sent as DBNull, so the procedure receives NULL for @p_NHFColId rather
        ' than an error for a missing parameter.
        If p_nhfcolid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_NHFColId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_nhfcolid)
        Else
            db.AddParameter(dbCommand, "@p_NHFColId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' As elsewhere, a Nothing flag reaches the procedure as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' Without a transaction, the library manages the connection for this single call.
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Only the return code is copied back. With no @error parameter, any failure detail
            ' reaches the caller solely as a thrown exception.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            Return ds
        Catch err As Exception
            Throw err
        Finally
            ' Connection cleanup follows the same rule as the other procedures: close only when no
            ' transaction was supplied.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_x_getNextOfKin"

    '''<summary>
    '''pr_x_getNextOfKin
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNextOfKin(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and no connection name, so the call uses the default
        ' database on its own connection.
        Dim ds As DataSet = pr_x_getNextOfKin(Nothing, return_value, p_accountid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNextOfKin
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNextOfKin(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Passes the caller's connection name through. An empty string still resolves to the
        ' configured default.
        Dim ds As DataSet = pr_x_getNextOfKin(Nothing, return_value, p_accountid, [error], debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNextOfKin
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNextOfKin(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' The call joins the caller's transaction. return_value and error still come back through
        ' the ByRef arguments.
        Dim ds As DataSet = pr_x_getNextOfKin(transaction, return_value, p_accountid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNextOfKin
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNextOfKin(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure is called by this exact name on the chosen database.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getNextOfKin")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Nothing becomes DBNull, so an absent account id arrives at the procedure as NULL.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's current error text is sent in, and the procedure may replace it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The explicit size lets SqlClient accept the output string. Text longer than 4000
        ' characters is truncated.
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set inside Try, so any failure from here on still reaches the Finally
            ' cleanup.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' When the procedure's return code is DBNull, the caller keeps its previous
            ' return_value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' When the procedure leaves @error NULL, the caller keeps the error text it passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch err As Exception
            Throw err
        Finally
            ' The connection is left open when a transaction was given, because the transaction
            ' still needs it.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_x_getNoOfExecutedSchedule"

    '''<summary>
    '''pr_x_getNoOfExecutedSchedule
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfExecutedSchedule(ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with neither a transaction nor a connection name, so the default database and a
        ' fresh connection are used.
        Dim ds As DataSet = pr_x_getNoOfExecutedSchedule(Nothing, return_value, p_standinginstructionid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfExecutedSchedule
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfExecutedSchedule(ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Forwards the caller's connection name with no transaction.
        Dim ds As DataSet = pr_x_getNoOfExecutedSchedule(Nothing, return_value, p_standinginstructionid, [error], debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfExecutedSchedule
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfExecutedSchedule(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards the caller's transaction with a Nothing connection name, so the configured
        ' default settings apply.
        Dim ds As DataSet = pr_x_getNoOfExecutedSchedule(transaction, return_value, p_standinginstructionid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfExecutedSchedule
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfExecutedSchedule(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Builds a stored procedure command for this procedure name on the selected database.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getNoOfExecutedSchedule")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A Nothing standing instruction id is sent as DBNull, so the procedure sees NULL.
        If p_standinginstructionid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_standinginstructionid)
        Else
            db.AddParameter(dbCommand, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The error parameter is bound InputOutput and sized just below, following the same
        ' pattern as the other procedures.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The command times out after the shared configured number of seconds.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The DataSet must be filled before output values are read. Both values are copied
            ' back only when they are not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch err As Exception
            Throw err
        Finally
            ' The connection is closed only when this call opened it, that is, when no transaction
            ' was supplied.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_x_getNoOfInstallmentsOverdue"

    '''<summary>
    '''pr_x_getNoOfInstallmentsOverdue
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="p_workingdate">Possible Values : </param>
    '''<param name="p_out_overdueamount">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfInstallmentsOverdue(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_workingdate As System.Nullable(Of DateTime), ByRef p_out_overdueamount As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Besides return_value and error, this procedure has a ByRef decimal output, and all three
        ' flow back through this forwarding call.
        Dim ds As DataSet = pr_x_getNoOfInstallmentsOverdue(Nothing, return_value, p_accountid, p_workingdate, p_out_overdueamount, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfInstallmentsOverdue
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="p_workingdate">Possible Values : </param>
    '''<param name="p_out_overdueamount">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfInstallmentsOverdue(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_workingdate As System.Nullable(Of DateTime), ByRef p_out_overdueamount As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Forwards the connection name with a Nothing transaction, so the call runs on its own
        ' connection.
        Dim ds As DataSet = pr_x_getNoOfInstallmentsOverdue(Nothing, return_value, p_accountid, p_workingdate, p_out_overdueamount, [error], debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfInstallmentsOverdue
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="p_workingdate">Possible Values : </param>
    '''<param name="p_out_overdueamount">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfInstallmentsOverdue(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_workingdate As System.Nullable(Of DateTime), ByRef p_out_overdueamount As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards the transaction with a Nothing connection name. The overdue amount output is
        ' still copied back on success.
        Dim ds As DataSet = pr_x_getNoOfInstallmentsOverdue(transaction, return_value, p_accountid, p_workingdate, p_out_overdueamount, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfInstallmentsOverdue
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_accountid">Possible Values : </param>
    '''<param name="p_workingdate">Possible Values : </param>
    '''<param name="p_out_overdueamount">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfInstallmentsOverdue(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_workingdate As System.Nullable(Of DateTime), ByRef p_out_overdueamount As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Builds a stored procedure command for this procedure name on the selected database.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getNoOfInstallmentsOverdue")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' A Nothing working date is sent as DBNull. Otherwise the DateTime goes through as
        ' DbType.DateTime, for example 2020-01-31 00:00 for a date with no time part.
        If p_workingdate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(dbCommand, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' DbType.Currency maps to SQL Server money. The caller's current amount is sent in as is,
        ' with no DBNull substitution, and may be overwritten by the procedure.
        db.AddParameter(dbCommand, "@p_out_OverdueAmount", DbType.Currency, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_overdueamount)

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            ' A Nothing debug value is sent as DBNull, so the procedure sees NULL.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' Without a transaction, ExecuteDataSet manages its own connection for this call.
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied back only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' If the procedure sets the amount to 150.25, p_out_overdueamount becomes 150.25. If
            ' it leaves the amount NULL, the caller keeps what it passed, such as Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_OverdueAmount")) Then
                p_out_overdueamount = CType(db.GetParameterValue(dbCommand, "@p_out_OverdueAmount"), System.Nullable(Of Decimal))
            End If

            ' The error text is read after the amount, and like the amount it is copied back only
            ' when not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch err As Exception
            Throw err
        Finally
            ' The connection is closed only when no transaction was supplied, matching the other
            ' procedures.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_x_getNoOfNonExecutedSchedule"

    '''<summary>
    '''pr_x_getNoOfNonExecutedSchedule
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfNonExecutedSchedule(ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with Nothing for both the transaction and the connection name, so the default
        ' database is used on a separate connection.
        Dim ds As DataSet = pr_x_getNoOfNonExecutedSchedule(Nothing, return_value, p_standinginstructionid, [error], debug, Nothing)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfNonExecutedSchedule
    '''</summary>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfNonExecutedSchedule(ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Passes the caller's connection name through with no transaction. return_value and error
        ' come back ByRef.
        Dim ds As DataSet = pr_x_getNoOfNonExecutedSchedule(Nothing, return_value, p_standinginstructionid, [error], debug, connectionStringName)

        Return ds

    End Function

    '''<summary>
    '''pr_x_getNoOfNonExecutedSchedule
    '''</summary>
    '''<param name="transaction">Transaction if any</param>
    '''<param name="return_value">Possible Values : </param>
    '''<param name="p_standinginstructionid">Possible Values : </param>
    '''<param name="error">Possible Values : </param>
    '''<param name="debug">Possible Values : </param>
    Public Shared Function pr_x_getNoOfNonExecutedSchedule(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards the caller's transaction with a Nothing connection name, so the configured
        ' default connection name applies.
        Dim ds As DataSet = pr_x_getNoOfNonExecutedSchedule(transaction, return_value, p_standinginstructionid, [error], debug, Nothing)

        Return ds

    End Function

#End Region



End Class
