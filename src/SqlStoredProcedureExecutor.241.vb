' Runs a set of stored procedures as shared functions, each returning the procedure's result sets
' as a DataSet. Each full overload picks a Database from the given connection-string name or the
' configured default, builds a stored-procedure command, and adds a return-value parameter and the
' procedure's inputs, sending SQL NULL for unset values. It then runs the command either on its
' own or inside the caller's transaction, and copies the return value and any error-message output
' back through ByRef arguments. Shorter overloads fill the transaction, the connection name or
' both with Nothing and forward to the full form. Outputs are read only after execution, and the
' connection is closed here only when no transaction was passed.
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Callers give the transaction and connection name directly; Nothing for either runs the call
    ''' standalone or against the configured default database. Four nullable inputs become SQL NULL
    ''' when unset, and [error] travels both into and out of the procedure.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionsInALot(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_clearinglotid As Nullable(Of Int32), p_clearingtransactionid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32), p_unpassflag As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' A null or empty name falls back to the configured default name, so passing Nothing
        ' reaches the usual database; a non-empty name has to exist in configuration for the
        ' factory to build a Database from it.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the command object is built here, with no SQL text composed, so the procedure name
        ' must match the database object exactly.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetTransactionsInALot")


        ' The value passed for a ReturnValue parameter is ignored on the way in; the slot is
        ' filled by the procedure's RETURN and read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Each nullable input is sent as its value when present and as DBNull otherwise, so the
        ' procedure always receives the parameter; for example p_clearinglotid = 12 sends 12,
        ' while Nothing sends NULL.
        If p_clearinglotid.HasValue Then
            db.AddParameter(dbCommand, "@p_ClearingLoTId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_clearinglotid)
        Else
            db.AddParameter(dbCommand, "@p_ClearingLoTId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_clearingtransactionid.HasValue Then
            db.AddParameter(dbCommand, "@p_clearingTransactionId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_clearingtransactionid)
        Else
            db.AddParameter(dbCommand, "@p_clearingTransactionId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_enteredby.HasValue Then
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Boolean inputs follow the same rule: True or False is sent as given, and an unset flag
        ' arrives as NULL rather than False.
        If p_unpassflag.HasValue Then
            db.AddParameter(dbCommand, "@p_unPassFlag", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_unpassflag)
        Else
            db.AddParameter(dbCommand, "@p_unPassFlag", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Because the direction is InputOutput, whatever text the caller holds in [error] is sent
        ' in, and the procedure can overwrite it on the way out.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size before execution; 4000 caps
        ' how much message text can come back, and longer text is truncated. The lookup uses the
        ' exact name added just above.
        dbCommand.Parameters("@Error").Size = 4000

        ' An unset debug flag is passed as NULL, which leaves the procedure to apply its own
        ' handling of a missing flag.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim objDataSet As DataSet

        Try
            ' The timeout is taken from ConfigManager on every call, in seconds as DbCommand
            ' defines it, and it applies whether or not a transaction is used.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Without a transaction the library opens and manages a connection for this one call;
            ' with one, the command runs on the transaction's connection, so its work commits or
            ' rolls back with the caller's other statements.
            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values exist only after execution has finished, which is why this read comes
            ' after ExecuteDataSet. A DBNull result leaves return_value as the caller passed it;
            ' otherwise the boxed Int32 is unboxed into the Nullable, so a procedure ending with
            ' RETURN 0 sets it to 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))

            ' The same guard applies to the message: a DBNull output leaves [error] untouched, so
            ' text from before the call can still be there afterwards.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@Error"))


            ' ByRef arguments are updated only on this success path; if execution throws,
            ' return_value and [error] keep the values the caller supplied.
            Return objDataSet

        Catch ex As Exception

            ' No handling happens here; any database error reaches the caller after the Finally
            ' block has run.
            Throw ex
        Finally
            ' Cleanup runs on both success and failure, but only when no transaction was passed,
            ' because a transaction's connection must stay open until the caller commits or rolls
            ' back.
            If transaction Is Nothing Then

                ' Both checks make sure Close is called only on a connection that exists and is
                ' still open.
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Passes Nothing for both the transaction and the connection name, so the call runs standalone
    ''' against the configured default database.
    ''' </summary>
    Public Shared Function pr_x_GetUnAppliedInterestAccountList(ByRef return_value As Nullable(Of Int32)) As DataSet
        Return pr_x_GetUnAppliedInterestAccountList(Nothing, return_value, Nothing)
    End Function


    ''' <summary>
    ''' Uses the named connection string with no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetUnAppliedInterestAccountList(ByRef return_value As Nullable(Of Int32), connectionStringName As String) As DataSet
        Return pr_x_GetUnAppliedInterestAccountList(Nothing, return_value, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction; the Database is still created from the default
    ''' configured name.
    ''' </summary>
    Public Shared Function pr_x_GetUnAppliedInterestAccountList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32)) As DataSet
        Return pr_x_GetUnAppliedInterestAccountList(transaction, return_value, Nothing)
    End Function


    ''' <summary>
    ''' The procedure takes no inputs, so only the return-value parameter is added before execution,
    ''' and only return_value is written back.
    ''' </summary>
    Public Shared Function pr_x_GetUnAppliedInterestAccountList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetUnAppliedInterestAccountList")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        Dim objDataSet As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value changes only when execution succeeded and the procedure produced a
            ' non-null return value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))


            Return objDataSet

        Catch ex As Exception

            Throw ex
        Finally
            ' As in the other wrappers, a transaction supplied by the caller keeps its connection
            ' open after this call.
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' The three shorter overloads forward to the five-argument form, filling the missing
    ''' transaction, connection name or both with Nothing.
    ''' </summary>
    Public Shared Function pr_x_GetUnAppliedLedgerByAccountId(ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnAppliedLedgerByAccountId(Nothing, return_value, p_accountid, debug, Nothing)
    End Function


    Public Shared Function pr_x_GetUnAppliedLedgerByAccountId(ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetUnAppliedLedgerByAccountId(Nothing, return_value, p_accountid, debug, connectionStringName)
    End Function


    Public Shared Function pr_x_GetUnAppliedLedgerByAccountId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnAppliedLedgerByAccountId(transaction, return_value, p_accountid, debug, Nothing)
    End Function


    ''' <summary>
    ''' Sends one account id and the debug flag. There is no error-message parameter for this
    ''' procedure, so return_value is the only ByRef value updated.
    ''' </summary>
    Public Shared Function pr_x_GetUnAppliedLedgerByAccountId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetUnAppliedLedgerByAccountId")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' An account id of Nothing is sent as SQL NULL rather than left out, so the same
        ' parameters are always present whatever the caller passes.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        If debug.HasValue Then
            ' Parameter names are spelled per procedure and differ in case between wrappers
            ' (@debug here, @Debug in the lot wrapper), so copy them from the matching procedure
            ' rather than from a neighbour.
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim objDataSet As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))


            Return objDataSet

        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' These overloads forward to the seven-argument form; [error] stays ByRef through each hop, so
    ''' the message reaches the original caller.
    ''' </summary>
    Public Shared Function pr_x_GetUnClearedAmount(ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), [date] As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnClearedAmount(Nothing, return_value, accountid, [date], [error], debug, Nothing)
    End Function


    Public Shared Function pr_x_GetUnClearedAmount(ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), [date] As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetUnClearedAmount(Nothing, return_value, accountid, [date], [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_x_GetUnClearedAmount(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), [date] As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnClearedAmount(transaction, return_value, accountid, [date], [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Besides the account id it passes a date, and both become SQL NULL when unset; the error
    ''' message travels both ways as in the lot wrapper.
    ''' </summary>
    Public Shared Function pr_x_GetUnClearedAmount(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), [date] As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetUnClearedAmount")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If accountid.HasValue Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The date goes out as DbType.DateTime, so any time part the caller sets is sent with it;
        ' Nothing sends NULL.
        If [date].HasValue Then
            db.AddParameter(dbCommand, "@date", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [date])
        Else
            db.AddParameter(dbCommand, "@date", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The Size lookup must use the same lower-case name that was just added; 4000 again caps
        ' the returned message length.
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim objDataSet As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))

            ' Read only after success; a DBNull message leaves the caller's [error] as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@error"))


            Return objDataSet

        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Same forwarding pattern as the amount wrapper, but with no date argument.
    ''' </summary>
    Public Shared Function pr_x_GetUnClearedAmountDetails(ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnClearedAmountDetails(Nothing, return_value, accountid, [error], debug, Nothing)
    End Function


    Public Shared Function pr_x_GetUnClearedAmountDetails(ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetUnClearedAmountDetails(Nothing, return_value, accountid, [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_x_GetUnClearedAmountDetails(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnClearedAmountDetails(transaction, return_value, accountid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Takes only an account id plus the error and debug parameters; the returned DataSet holds
    ''' whatever result sets the procedure selects.
    ''' </summary>
    Public Shared Function pr_x_GetUnClearedAmountDetails(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetUnClearedAmountDetails")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If accountid.HasValue Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim objDataSet As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))

            ' Like the return value, [error] is updated only when execution succeeded and the
            ' output is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@error"))


            Return objDataSet

        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' These overloads forward to the seven-argument form, supplying Nothing for the transaction
    ''' and/or connection name.
    ''' </summary>
    Public Shared Function pr_x_GetUnUsedChequeNumbers(ByRef return_value As Nullable(Of Int32), p_chequebookid As Nullable(Of Int32), p_chequestatus As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnUsedChequeNumbers(Nothing, return_value, p_chequebookid, p_chequestatus, [error], debug, Nothing)
    End Function


    Public Shared Function pr_x_GetUnUsedChequeNumbers(ByRef return_value As Nullable(Of Int32), p_chequebookid As Nullable(Of Int32), p_chequestatus As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetUnUsedChequeNumbers(Nothing, return_value, p_chequebookid, p_chequestatus, [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_x_GetUnUsedChequeNumbers(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_chequebookid As Nullable(Of Int32), p_chequestatus As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnUsedChequeNumbers(transaction, return_value, p_chequebookid, p_chequestatus, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Takes a cheque-book id and a status string. The string is the only reference-type input in
    ''' these wrappers, so it is tested with IsNot Nothing rather than HasValue.
    ''' </summary>
    Public Shared Function pr_x_GetUnUsedChequeNumbers(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_chequebookid As Nullable(Of Int32), p_chequestatus As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetUnUsedChequeNumbers")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If p_chequebookid.HasValue Then
            db.AddParameter(dbCommand, "@p_ChequeBookId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_chequebookid)
        Else
            db.AddParameter(dbCommand, "@p_ChequeBookId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' A status of Nothing is sent as SQL NULL; any other string is passed through as given.
        If p_chequestatus IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ChequeStatus", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_chequestatus)
        Else
            db.AddParameter(dbCommand, "@p_ChequeStatus", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size is set after either branch, so it applies to the NULL case too. A status longer
        ' than 10 characters is cut to its first 10 when sent, for example a 12-character string
        ' arrives as 10.
        dbCommand.Parameters("@p_ChequeStatus").Size = 10

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim objDataSet As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@error"))


            Return objDataSet

        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' The three shorter forms forward to the seven-argument version that takes a transaction and a
    ''' connection name; they differ only in which of those two they fill with Nothing.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetUnpassChequeNumbers(ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetUnpassChequeNumbers(Nothing, return_value, p_accountid, p_accountheadid, [error], debug, Nothing)
    End Function


    Public Overloads Shared Function pr_x_GetUnpassChequeNumbers(ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Uses the named connection string with no transaction, so the library manages the
        ' connection for this single call.
        Return pr_x_GetUnpassChequeNumbers(Nothing, return_value, p_accountid, p_accountheadid, [error], debug, connectionStringName)
    End Function


    Public Overloads Shared Function pr_x_GetUnpassChequeNumbers(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' With a transaction but no connection name, the configured default name is used to create
        ' the Database.
        Return pr_x_GetUnpassChequeNumbers(transaction, return_value, p_accountid, p_accountheadid, [error], debug, Nothing)
    End Function

End Class
