' Wraps stored procedures as shared functions that return the procedure's result sets as a
' DataSet, and hand back its integer return code and an error message through ByRef arguments. A
' procedure can have up to four overloads. The shorter ones fill in Nothing for the transaction,
' the connection string name, or both, and forward to the full overload, which does all the work.
' The full overload picks a database from the given connection string name or the configured
' default and builds a stored-procedure command whose empty nullable inputs become SQL NULL. It
' runs the command on its own or inside the caller's transaction, then copies output values that
' came back non-null into the caller's variables. In the finally step it closes the command's
' connection only when no transaction was supplied, so a caller's transaction connection stays
' open.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Data.OleDb
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full form for this procedure: the transaction comes first and the connection string name
    ''' last, and every result set the procedure produces is returned in one DataSet. return_value
    ''' and [error] are ByRef, so the values the procedure reports overwrite the caller's variables,
    ''' but only when they come back non-null.
    ''' </summary>
    Public Shared Function pr_x_GetStandingInstructionScheduleToExecute(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_executiondate As System.Nullable(Of DateTime), ByVal p_executedflag As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' A null or empty name falls back to the configured default, so passing Nothing or "" both
        ' select the default database. Any other name must match a configured connection string
        ' for the factory to resolve it.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command targets the procedure by name. The parameters added below are matched to the
        ' procedure's declared parameters by name, so each name string must equal one the
        ' procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetStandingInstructionScheduleToExecute")
        ' A ReturnValue parameter sends nothing to the server, so the incoming return_value only
        ' seeds the parameter. The procedure's RETURN code replaces it once execution finishes.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Each nullable input follows the same pattern: a present value is passed as is, and an
        ' empty Nullable becomes DBNull.Value so the procedure sees SQL NULL. For example,
        ' p_executiondate = Nothing sends @p_ExecutionDate as NULL rather than some default date.
        If (p_executiondate.HasValue) Then
            db.AddParameter(dbCommand, "@p_ExecutionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_executiondate)
        Else
            db.AddParameter(dbCommand, "@p_ExecutionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The flag is three-valued on the way in: True, False, or NULL when the caller passes
        ' Nothing. The procedure therefore receives NULL, not False, when no flag is given.
        If (p_executedflag.HasValue) Then
            db.AddParameter(dbCommand, "@p_ExecutedFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_executedflag)
        Else
            db.AddParameter(dbCommand, "@p_ExecutedFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_userid.HasValue) Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The error text travels both ways: the caller's string is sent in, and the procedure may
        ' replace it with its own message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output strings need an explicit buffer size. Setting 4000 lets the procedure return up
        ' to 4000 characters however short the string sent in was, so an empty input string still
        ' allows a full message back.
        dbCommand.Parameters("@error").Size = 4000

        ' The debug switch uses the same nullable rule as the inputs, so Nothing sends NULL and
        ' the procedure's own handling of NULL decides whether debug behaviour is on.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration on every call. Setting it inside the Try means
            ' the Finally block still runs if reading the setting throws.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, the library manages its own connection for the call. With
            ' one, the command runs on the transaction's connection, so its work commits or rolls
            ' back together with the caller's other statements.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return and output values are read only after ExecuteDataSet has consumed all result
            ' sets, which is when the provider makes them available. The DBNull check leaves the
            ' caller's return_value unchanged if nothing came back.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, so this assignment relies on Visual Basic's
                ' implicit conversion into Nullable(Of Int32). For example, a boxed 0 from RETURN
                ' 0 becomes the value 0.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' If the procedure leaves @error NULL, the caller's [error] keeps what it passed in. A
            ' caller that passes "" therefore gets "" back when no message is produced.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Only a connection the method itself used is closed. When a transaction is supplied,
            ' its connection belongs to the caller and must stay open for later commands and the
            ' commit or rollback. The Nothing test skips commands with no connection attached.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing Then
                ' Checking the state first means an already-closed connection is left alone rather
                ' than closed a second time.
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload: it forwards Nothing for both the transaction and the connection string
    ''' name, so the call runs outside any transaction against the configured default database.
    ''' </summary>
    Public Shared Function pr_x_getStartDateBank(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getStartDateBank(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' <para>with caller supplied connection string name, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getStartDateBank(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards the caller's connection string name with no transaction. A null or empty name
        ' still ends up at the configured default inside the full overload.
        Return pr_x_getStartDateBank(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' <para>executes within caller supplied transaction, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getStartDateBank(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction with no connection string name. The database object
        ' comes from the configured default, while execution happens on the transaction's
        ' connection.
        Return pr_x_getStartDateBank(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getStartDateBank(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Same fallback rule as the other full overloads: Nothing or "" selects
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getStartDateBank")
        ' The seeded return_value is ignored by the server; only the code the procedure returns
        ' can replace it below.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000-character buffer lets the message returned be longer than the text the caller
        ' sent in.
        dbCommand.Parameters("@error").Size = 4000

        ' Nothing for debug sends NULL, distinct from an explicit False.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' A null transaction means a standalone call; otherwise the command joins the caller's
            ' transaction and its connection.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read after the DataSet is filled. A NULL return code leaves the caller's
            ' variable as it was, for example still Nothing if the caller passed Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A NULL @error keeps the caller's original string; a non-null one replaces it,
            ' converted with CStr.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Same ownership rule: a connection is closed here only when there is no caller
            ' transaction and the connection is still open.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload: the configured default database, no transaction.
    ''' </summary>
    Public Shared Function pr_x_getStartDateFinancialYear(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getStartDateFinancialYear(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' <para>with caller supplied connection string name, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getStartDateFinancialYear(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes the caller's connection string name through with Nothing for the transaction.
        Return pr_x_getStartDateFinancialYear(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' <para>executes within caller supplied transaction, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getStartDateFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Passes the caller's transaction through with Nothing for the connection string name,
        ' which the full overload maps to the default.
        Return pr_x_getStartDateFinancialYear(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getStartDateFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Only the procedure name differs from the start-date-bank call; the parameter set and
        ' flow are identical.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getStartDateFinancialYear")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The buffer is fixed at 4000, so a longer message from the procedure would not fit in
        ' full.
        dbCommand.Parameters("@error").Size = 4000

        ' An empty debug Nullable becomes NULL here as well.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Standalone execution when transaction is Nothing; otherwise the command runs within
            ' the caller's transaction.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Both outputs are copied only when non-null, so the caller should initialise
            ' return_value and [error] to values it can recognise as "not reported".
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The caller's transaction connection is never closed here.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience overload for the date-range history query: no transaction and the default
    ''' database.
    ''' </summary>
    Public Shared Function pr_x_getStockPenaltyHistoryDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_startdate As System.Nullable(Of DateTime), ByVal p_enddate As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getStockPenaltyHistoryDetails(Nothing, return_value, p_startdate, p_enddate, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' <para>with caller supplied connection string name, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getStockPenaltyHistoryDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_startdate As System.Nullable(Of DateTime), ByVal p_enddate As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards the caller's connection string name with no transaction.
        Return pr_x_getStockPenaltyHistoryDetails(Nothing, return_value, p_startdate, p_enddate, p_accountheadid, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' <para>executes within caller supplied transaction, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getStockPenaltyHistoryDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_startdate As System.Nullable(Of DateTime), ByVal p_enddate As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction with the default connection string name.
        Return pr_x_getStockPenaltyHistoryDetails(transaction, return_value, p_startdate, p_enddate, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form: four nullable filters, the start date, end date, account head id and account id,
    ''' each sent as its value or as NULL.
    ''' </summary>
    Public Shared Function pr_x_getStockPenaltyHistoryDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_startdate As System.Nullable(Of DateTime), ByVal p_enddate As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getStockPenaltyHistoryDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' The start and end dates are handled independently, so either bound may be NULL while the
        ' other carries a value. How a NULL bound is interpreted is up to the procedure.
        If (p_startdate.HasValue) Then
            db.AddParameter(dbCommand, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
        Else
            db.AddParameter(dbCommand, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' For example, p_startdate = #1/1/2020# with p_enddate = Nothing sends @p_startDate as
        ' that date and @p_endDate as NULL.
        If (p_enddate.HasValue) Then
            db.AddParameter(dbCommand, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
        Else
            db.AddParameter(dbCommand, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Nothing and 0 differ: Nothing becomes NULL, while 0 is a real value sent as 0, so a
        ' caller wanting no filter must pass Nothing.
        If (p_accountheadid.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same rule for the account id: HasValue decides between the value and NULL.
        If (p_accountid.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character buffer for the message returned as in the other procedures.
        dbCommand.Parameters("@error").Size = 4000

        ' Debug follows the nullable-to-NULL rule.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' The transaction, if given, ties this query's reads to the caller's transaction.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return code and message are read after all result sets have been loaded into the
            ' DataSet.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' A connection is closed only when the method ran without a caller transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the sub-account-head lookup: default database, no transaction.
    ''' </summary>
    Public Shared Function pr_x_getSubAccountHead(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getSubAccountHead(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' <para>with caller supplied connection string name, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getSubAccountHead(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards the caller's connection string name; Nothing or "" still means the default.
        Return pr_x_getSubAccountHead(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' <para>executes within caller supplied transaction, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getSubAccountHead(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction with the default connection string name.
        Return pr_x_getSubAccountHead(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form with a single nullable filter, the account id.
    ''' </summary>
    Public Shared Function pr_x_getSubAccountHead(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getSubAccountHead")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Passing Nothing sends NULL for @p_accountId, while any integer, including 0 or a
        ' negative, is sent unchanged.
        If (p_accountid.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The message buffer is sized so the output is not limited by the input string's length.
        dbCommand.Parameters("@error").Size = 4000

        ' The debug switch is NULL when Nothing is passed.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Runs standalone or inside the caller's transaction depending on whether one is
            ' given.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs become readable once ExecuteDataSet has loaded all result sets; NULLs leave
            ' the caller's values untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The caller keeps ownership of a transaction's connection; only a connection used
            ' without a transaction is closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the credit-amount query: default database, no transaction.
    ''' </summary>
    Public Shared Function pr_x_getTransactionCreditAmount(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactionid As System.Nullable(Of Int32), ByVal p_batchid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getTransactionCreditAmount(Nothing, return_value, p_accountid, p_transactionid, p_batchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' <para>with caller supplied connection string name, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getTransactionCreditAmount(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactionid As System.Nullable(Of Int32), ByVal p_batchid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards the caller's connection string name with no transaction.
        Return pr_x_getTransactionCreditAmount(Nothing, return_value, p_accountid, p_transactionid, p_batchid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' <para>executes within caller supplied transaction, uses db default from configuration file otherwise</para>
    ''' </summary>
    Public Shared Function pr_x_getTransactionCreditAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactionid As System.Nullable(Of Int32), ByVal p_batchid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction with the default connection string name.
        Return pr_x_getTransactionCreditAmount(transaction, return_value, p_accountid, p_transactionid, p_batchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form: three nullable identifiers, account, transaction and batch, each sent as its
    ''' value or NULL.
    ''' </summary>
    Public Shared Function pr_x_getTransactionCreditAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactionid As System.Nullable(Of Int32), ByVal p_batchid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getTransactionCreditAmount")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Each of the three ids is independent. For example, p_accountid = 5 with the other two
        ' Nothing sends 5, NULL, NULL.
        If (p_accountid.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_transactionid.HasValue) Then
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionid)
        Else
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The batch id follows the same value-or-NULL rule as the account and transaction ids.
        If (p_batchid.HasValue) Then
            db.AddParameter(dbCommand, "@p_batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchid)
        Else
            db.AddParameter(dbCommand, "@p_batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output buffer for the returned message, 4000 characters as elsewhere.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            ' This procedure's debug parameter name is spelled "@Debug", and that exact string is
            ' what the command sends.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' A supplied transaction makes this read part of the caller's unit of work.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is taken only when non-null, converted from Object into Nullable(Of
            ' Int32).
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Connections tied to a caller's transaction stay open; any other open command
            ' connection is closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the debit-amount query, with the same parameters as the credit-amount
    ''' call.
    ''' </summary>
    Public Shared Function pr_x_getTransactionDebitAmount(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactionid As System.Nullable(Of Int32), ByVal p_batchid As System.Nullable(Of Int32), ByRef [error] As [String], ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards Nothing for the transaction and the connection string name, leaving the
        ' eight-argument overload to choose the database and run the command.
        Return pr_x_getTransactionDebitAmount(Nothing, return_value, p_accountid, p_transactionid, p_batchid, [error], debug, Nothing)
    End Function


End Class
