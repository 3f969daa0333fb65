' Each function wraps one stored procedure and returns its result sets as a DataSet through the
' Enterprise Library Database API. The fullest overload of each procedure does the work: it picks
' a database by connection string name, adds every parameter (null arguments become DBNull.Value),
' runs the command and then copies the return value and output parameters into the caller's ByRef
' arguments. The shorter overloads pass their arguments straight through and fill the missing
' transaction or connection name with Nothing. Output values can only be read after ExecuteDataSet
' has finished, so reading them always comes after execution.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_SB_getBatchTransactionTemplate on the caller's transaction, or on a connection of
    ''' its own when the transaction is Nothing. It returns the procedure's result sets.
    ''' return_value, p_out_totalrowcount and error are written back only when the procedure returns
    ''' a non-null value for them.
    ''' </summary>
    Public Shared Function pr_x_SB_getBatchTransactionTemplate(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByRef [error] As String, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Both Nothing and "" fall back to the configured default name. For example,
        ' connectionStringName = "" uses ConfigManager.ConnectionStringName, while "Reports" looks
        ' up the entry named "Reports".
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameter names added below must match the procedure's own parameter names, because the
        ' values are read back later by these same names.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getBatchTransactionTemplate")

        ' A ReturnValue parameter only receives data, so whatever the caller put in return_value
        ' is not sent to the procedure.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Boxing an empty Nullable gives Nothing, not DBNull. Each optional input is therefore
        ' tested, and DBNull.Value is passed explicitly so SQL receives NULL.
        If p_batchnumber.HasValue Then
            db.AddParameter(dbCommand, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchnumber)
        Else
            db.AddParameter(dbCommand, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The total row count travels both ways. The caller's current value goes in, with no
        ' DBNull mapping, and the procedure's value comes back after execution.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        ' A non-null p_criteria is sent as-is, and an empty string stays an empty string. Only
        ' Nothing becomes SQL NULL.
        If p_criteria IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after AddParameter by looking the parameter up by name, so that name
        ' must stay spelled the same as in the AddParameter calls above.
        dbCommand.Parameters("@p_criteria").Size = 1000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' error is InputOutput, so the caller's text is sent in and may be replaced by the
        ' procedure's message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A string output parameter needs a nonzero size to hold what comes back. Any message
        ' longer than 4000 characters is cut to 4000.
        dbCommand.Parameters("@error").Size = 4000

        Try
            ' The timeout comes from shared configuration, so every procedure in this class uses
            ' the same limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the Database object runs the command on a connection it
            ' manages. With one, the command joins the caller's connection and transaction, and
            ' any work that runs before commit or rollback is part of it.
            If [transaction] Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, [transaction])
            End If

            ' Output values are only filled in after execution. A DBNull result leaves the
            ' caller's variable as it was: a caller passing return_value = 7 still sees 7 if the
            ' procedure returns NULL.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' Same rule for the total row count: if the procedure leaves it NULL, the value the
            ' caller passed in stays.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If

            ' When the procedure sets no error, error keeps the text the caller sent in, so
            ' callers that test it should reset it before each call.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            ' The DataSet holds one DataTable per result set the procedure returns, in the order
            ' it returns them.
            Return dataSet
        Catch exception As Exception
            Throw exception
        Finally
            ' Only a connection this call opened for itself is closed. A supplied transaction's
            ' connection belongs to the caller and must stay open for the commands that follow and
            ' for commit or rollback.
            If [transaction] Is Nothing Then
                ' The State check skips connections that are already closed or were never opened
                ' on the command.
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the default connection and no transaction. It forwards to the fullest overload with
    ''' both set to Nothing.
    ''' </summary>
    Public Shared Function pr_x_SB_getBranchToBranchTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_transactiondesc As String, ByVal p_source As String, ByVal p_transactionno As Nullable(Of Integer), ByVal p_tokenno As String, ByVal p_accountno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getBranchToBranchTransaction(Nothing, return_value, p_userid, p_transactiondesc, p_source, p_transactionno, p_tokenno, p_accountno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Named connection, no transaction. An empty or Nothing name still falls back to the default
    ''' in the fullest overload.
    ''' </summary>
    Public Shared Function pr_x_SB_getBranchToBranchTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_transactiondesc As String, ByVal p_source As String, ByVal p_transactionno As Nullable(Of Integer), ByVal p_tokenno As String, ByVal p_accountno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getBranchToBranchTransaction(Nothing, return_value, p_userid, p_transactiondesc, p_source, p_transactionno, p_tokenno, p_accountno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Runs inside the given transaction on the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_SB_getBranchToBranchTransaction(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_transactiondesc As String, ByVal p_source As String, ByVal p_transactionno As Nullable(Of Integer), ByVal p_tokenno As String, ByVal p_accountno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getBranchToBranchTransaction([transaction], return_value, p_userid, p_transactiondesc, p_source, p_transactionno, p_tokenno, p_accountno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return dataSet
    End Function


    ''' <summary>
    ''' Fullest form of pr_x_SB_getBranchToBranchTransaction, which every other overload ends in. It
    ''' filters by user, description, source, transaction number, token and account. Any argument
    ''' left Nothing is sent as SQL NULL.
    ''' </summary>
    Public Shared Function pr_x_SB_getBranchToBranchTransaction(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_transactiondesc As String, ByVal p_source As String, ByVal p_transactionno As Nullable(Of Integer), ByVal p_tokenno As String, ByVal p_accountno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing or "" selects ConfigManager.ConnectionStringName, as in the other procedures.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getBranchToBranchTransaction")

        ' Nothing from the caller's return_value reaches the procedure. The parameter only carries
        ' the procedure's return code back.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Text inputs are checked with IsNot Nothing rather than HasValue. An empty string is
        ' still sent as a value, not as NULL.
        If p_transactiondesc IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Declared sizes bound how much of each string is sent. Setting the size by name means it
        ' must follow the matching AddParameter call.
        dbCommand.Parameters("@p_TransactionDesc").Size = 200

        If p_source IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_Source").Size = 100

        If p_transactionno.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionno)
        Else
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_tokenno IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_tokenNo").Size = 1

        If p_accountno.HasValue Then
            db.AddParameter(dbCommand, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountno)
        Else
            db.AddParameter(dbCommand, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The caller's current total row count is sent as the input side, and the procedure's
        ' value replaces it after the call unless it is NULL.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If p_criteria IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' Here @error is added before @debug, the reverse of the batch template call. Each value
        ' is still bound to the parameter with its own name.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        ' Leaving debug as Nothing sends NULL, which leaves the choice to the procedure.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is set inside the Try, so a failure from here on still reaches the
            ' Finally that closes an owned connection.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Choosing between the two ExecuteDataSet forms is the only difference between running
            ' inside the caller's transaction and running alone.
            If [transaction] Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, [transaction])
            End If

            ' Reading back happens after the DataSet is filled. Reading earlier would find the
            ' output parameters not yet set.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If

            ' error is only replaced by a non-null message; otherwise the caller's text stays.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return dataSet
        Catch exception As Exception
            Throw exception
        Finally
            ' With a caller's transaction, the connection is left open whatever happened,
            ' including when an exception is thrown.
            If [transaction] Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default connection, no transaction. All arguments go unchanged to the fullest overload.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyDepositTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_date As Nullable(Of DateTime), ByVal p_agentacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getDailyDepositTransaction(Nothing, return_value, p_transactionamount, p_date, p_agentacno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Named connection without a transaction. The transaction slot is filled with Nothing.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyDepositTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_date As Nullable(Of DateTime), ByVal p_agentacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getDailyDepositTransaction(Nothing, return_value, p_transactionamount, p_date, p_agentacno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Runs within the supplied transaction. The connection name is Nothing, so the default is
    ''' used.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyDepositTransaction(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_date As Nullable(Of DateTime), ByVal p_agentacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getDailyDepositTransaction([transaction], return_value, p_transactionamount, p_date, p_agentacno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Fullest form of pr_x_SB_getDailyDepositTransaction, selecting by amount, date and agent
    ''' account, with paging-style row count and criteria text.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyDepositTransaction(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_date As Nullable(Of DateTime), ByVal p_agentacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and "" both fall back to the configured default name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getDailyDepositTransaction")

        ' The return code is written back only if the procedure returns a non-null one.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The amount is sent as DbType.Currency. An empty amount is sent as NULL rather than zero,
        ' so "no amount" and 0 stay distinct.
        If p_transactionamount.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(dbCommand, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The full DateTime value, time of day included, is sent. A caller wanting a whole day
        ' must pass a value the procedure treats that way.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_agentacno.HasValue Then
            db.AddParameter(dbCommand, "@p_agentAcNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentacno)
        Else
            db.AddParameter(dbCommand, "@p_agentAcNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Both directions use the caller's variable. The value sent in is whatever the caller
        ' held, possibly left from an earlier call.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If p_criteria IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' The error text goes in and out through one parameter, capped at 4000 characters by the
        ' size set next.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Every procedure here shares the one configured timeout.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If [transaction] Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, [transaction])
            End If

            ' DBNull results leave the ByRef arguments untouched, same as the other procedures.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            ' The DataSet goes back to the caller only after all output values have been copied
            ' out.
            Return dataSet
        Catch exception As Exception
            Throw exception
        Finally
            ' Closing only owned connections keeps a caller's transaction usable after this call,
            ' whether it succeeded or threw.
            If [transaction] Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the default connection name. Transaction number, date and
    ''' client account pass through unchanged.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyTransferEntry(ByRef return_value As Nullable(Of Integer), ByVal p_transactionno As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_clientacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getDailyTransferEntry(Nothing, return_value, p_transactionno, p_date, p_clientacno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Forwards with a named connection and no transaction. A Nothing or empty name gives the
    ''' default connection.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyTransferEntry(ByRef return_value As Nullable(Of Integer), ByVal p_transactionno As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_clientacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getDailyTransferEntry(Nothing, return_value, p_transactionno, p_date, p_clientacno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing as the connection name, so the configured
    ''' default is used.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyTransferEntry(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_transactionno As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_clientacno As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_SB_getDailyTransferEntry([transaction], return_value, p_transactionno, p_date, p_clientacno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return dataSet
    End Function

End Class
