' Each public method runs the stored procedure of the same name and returns its result sets as a
' DataSet. The fullest overload of each procedure does the work. It builds a Database from a named
' connection string or the configured default, and binds every input, turning Nothing into SQL
' NULL. It then executes either on its own connection or inside the caller's transaction, and
' copies the procedure's return code and @error text back through ByRef arguments. The shorter
' overloads only fill in Nothing for the transaction, the connection string name, or both, and
' forward to that fullest version. The methods share no state; they only read ConfigManager's
' default connection string name and command timeout.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor
    Public Shared Function pr_x_r_loanRecovery(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        ' A Nothing or empty connectionStringName falls back to ConfigManager's default name.
        ' Overloads that forward Nothing and callers that pass "" therefore open the same
        ' database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand makes this a stored-procedure command, so the parameters added
        ' below bind to the procedure's own parameters by name.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_loanRecovery")
        ' This parameter receives the procedure's RETURN code. The value passed in here is not
        ' read by the procedure; only the value read back after execution matters.
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each nullable input is tested separately so that an unset value is sent as DBNull.Value.
        ' The parameter is always present, so the procedure receives NULL for it rather than
        ' falling back to a default of its own.
        If p_accountheadid Is Nothing Then
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If
        If p_fromdate Is Nothing Then
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If
        If p_todate Is Nothing Then
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If
        ' @error is input and output: whatever text the caller had in [error] is sent in, and the
        ' procedure's final text is read back after execution.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size. 4000 bounds how many
        ' characters of error text can come back.
        dbcmd.Parameters("@error").Size = 4000
        ' debug follows the same rule as the other inputs: Nothing becomes NULL, and True or False
        ' is sent as given.
        If debug Is Nothing Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If
        Try
            ' The timeout comes from ConfigManager and is the same for every procedure here. A run
            ' that exceeds it raises an exception that leaves through the Catch below.
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet

            ' Without a transaction, the library opens and closes a connection for this single
            ' call. With one, the command runs on the transaction's connection, so its work
            ' commits or rolls back together with the caller's other commands.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbcmd)
            Else
                results = db.ExecuteDataSet(dbcmd, transaction)
            End If
            ' Output values are only readable after execution. When a value comes back as DBNull,
            ' the caller's ByRef variable keeps what it held on entry, so a return_value passed in
            ' as Nothing stays Nothing.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                ' GetParameterValue returns Object, and this assignment relies on implicit
                ' conversion to Nullable(Of Integer).
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If
            ' Returning here still runs the Finally block, so connection cleanup happens on
            ' success as well as on failure.
            Return results
        Catch ex As Exception
            ' Any execution failure goes back to the caller. In that case return_value and [error]
            ' are not updated, because the copying steps come after the execute call.
            Throw ex
        Finally
            ' Cleanup is skipped when a transaction was passed in. That connection belongs to the
            ' caller's transaction and must stay open for later commands and for the commit or
            ' rollback.
            If transaction Is Nothing Then
                ' Checking for an attached connection and its Open state keeps Close from being
                ' called on Nothing or on a connection that is already closed.
                If dbcmd.Connection Is Nothing = False Then
                    If dbcmd.Connection.State = ConnectionState.Open Then
                        dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' This is the simplest overload: no transaction and the default connection string. It forwards
    ''' Nothing for both.
    ''' </summary>
    Public Shared Function pr_x_r_loanSchemeSlabDetails(ByRef return_value As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_loanSchemeSlabDetails(Nothing, return_value, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Runs outside any transaction against the named connection string. A Nothing or empty name
    ''' still falls back to the default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_r_loanSchemeSlabDetails(ByRef return_value As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_loanSchemeSlabDetails(Nothing, return_value, [error], debug, connectionStringName)

        Return result
    End Function


    ''' <summary>
    ''' Joins the caller's transaction and passes Nothing as the connection string name, so the
    ''' Database is built from ConfigManager's default.
    ''' </summary>
    Public Shared Function pr_x_r_loanSchemeSlabDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_loanSchemeSlabDetails(transaction, return_value, [error], debug, Nothing)

        Return result
    End Function
    Public Shared Function pr_x_r_loanSchemeSlabDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_loanSchemeSlabDetails")
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The same 4000-character bound applies to error text coming back from this procedure.
        dbcmd.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet

            ' A Nothing transaction runs on a connection of the library's own; a supplied
            ' transaction ties this call to the caller's connection and commit.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbcmd)
            Else
                results = db.ExecuteDataSet(dbcmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The close step is guarded by the same transaction check, so a caller's transaction
            ' connection is never closed here.
            If transaction Is Nothing Then
                If dbcmd.Connection Is Nothing = False Then
                    If dbcmd.Connection.State = ConnectionState.Open Then
                        dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' For pr_x_r_master, this overload runs with no transaction and the default connection string,
    ''' and forwards everything else unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_master(ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_isshowreportorviewdata As Nullable(Of Boolean),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_master(Nothing, return_value, p_accountheadid, p_isshowreportorviewdata, [error], debug, Nothing)

        Return result
    End Function
    Public Shared Function pr_x_r_master(ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_isshowreportorviewdata As Nullable(Of Boolean),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_master(Nothing, return_value, p_accountheadid, p_isshowreportorviewdata, [error], debug, connectionStringName)

        Return result
    End Function


    ''' <summary>
    ''' Runs pr_x_r_master inside the caller's transaction, using ConfigManager's default connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_x_r_master(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_isshowreportorviewdata As Nullable(Of Boolean),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_master(transaction, return_value, p_accountheadid, p_isshowreportorviewdata, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Binds an account head id and a Boolean flag for pr_x_r_master, then follows the same
    ''' execute, copy-back and cleanup sequence as the other full overloads.
    ''' </summary>
    Public Shared Function pr_x_r_master(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_isshowreportorviewdata As Nullable(Of Boolean),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_master")
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_accountheadid Is Nothing Then
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If
        ' An unset flag reaches the procedure as NULL, not False. Passing Nothing and passing
        ' False are therefore two different inputs to pr_x_r_master.
        If p_isshowreportorviewdata Is Nothing Then
            db.AddParameter(dbcmd, "@p_isShowReportOrViewData", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_isShowReportOrViewData", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowreportorviewdata)
        End If
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet

            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbcmd)
            Else
                results = db.ExecuteDataSet(dbcmd, transaction)
            End If
            ' The return code is copied only when the procedure produced one; otherwise
            ' return_value keeps its value from entry.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran without a caller's transaction.
            If transaction Is Nothing Then
                If dbcmd.Connection Is Nothing = False Then
                    If dbcmd.Connection.State = ConnectionState.Open Then
                        dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' For pr_x_r_maturityFixedDeposit, this overload has no transaction and uses the default
    ''' connection string. The four filters pass through unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_maturityFixedDeposit(ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_accountid As Nullable(Of Integer),
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_maturityFixedDeposit(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Runs outside any transaction, against the named connection string or, when the name is
    ''' empty, the default one.
    ''' </summary>
    Public Shared Function pr_x_r_maturityFixedDeposit(ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_accountid As Nullable(Of Integer),
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_maturityFixedDeposit(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, connectionStringName)

        Return result
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_maturityFixedDeposit(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_accountid As Nullable(Of Integer),
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_maturityFixedDeposit(transaction, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Binds account head id, account id and a date range for pr_x_r_maturityFixedDeposit, then
    ''' runs the shared execute and copy-back sequence.
    ''' </summary>
    Public Shared Function pr_x_r_maturityFixedDeposit(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_accountheadid As Nullable(Of Integer),
        p_accountid As Nullable(Of Integer),
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_maturityFixedDeposit")
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_accountheadid Is Nothing Then
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If
        ' Account id is checked separately from account head id. For example, head 5 with account
        ' Nothing sends 5 and NULL.
        If p_accountid Is Nothing Then
            db.AddParameter(dbcmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        ' The two dates are also independent: a from date with a Nothing to date sends the from
        ' value and NULL.
        If p_fromdate Is Nothing Then
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If
        If p_todate Is Nothing Then
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet

            ' The same split applies here: the library's own connection without a transaction, or
            ' the caller's connection with one.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbcmd)
            Else
                results = db.ExecuteDataSet(dbcmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup is skipped under a caller's transaction, as in every full overload here.
            If transaction Is Nothing Then
                If dbcmd.Connection Is Nothing = False Then
                    If dbcmd.Connection.State = ConnectionState.Open Then
                        dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' For pr_x_r_modificationLog, this overload has no transaction and uses the default connection
    ''' string. The table name passes through as a plain String.
    ''' </summary>
    Public Shared Function pr_x_r_modificationLog(ByRef return_value As Nullable(Of Integer),
        p_tablename As String,
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_modificationLog(Nothing, return_value, p_tablename, p_fromdate, p_todate, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Runs outside any transaction, against the named connection string or the default one.
    ''' </summary>
    Public Shared Function pr_x_r_modificationLog(ByRef return_value As Nullable(Of Integer),
        p_tablename As String,
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_modificationLog(Nothing, return_value, p_tablename, p_fromdate, p_todate, [error], debug, connectionStringName)

        Return result
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction, with Nothing forwarded as the connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_modificationLog(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_tablename As String,
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_modificationLog(transaction, return_value, p_tablename, p_fromdate, p_todate, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Binds a table name and a date range for pr_x_r_modificationLog, then runs the shared execute
    ''' and copy-back sequence.
    ''' </summary>
    Public Shared Function pr_x_r_modificationLog(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_tablename As String,
        p_fromdate As Nullable(Of DateTime),
        p_todate As Nullable(Of DateTime),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_modificationLog")
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Only Nothing becomes NULL here. An empty string "" is not Nothing, so it is sent as an
        ' empty string and the procedure sees '' rather than NULL.
        If p_tablename Is Nothing Then
            db.AddParameter(dbcmd, "@p_tableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_tableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tablename)
        End If
        ' The size is set after either branch, so it applies to both the NULL and the value case.
        ' A name longer than 50 characters can be cut to that length when sent.
        dbcmd.Parameters("@p_tableName").Size = 50
        If p_fromdate Is Nothing Then
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If
        If p_todate Is Nothing Then
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If
        ' The same input/output error parameter as in the other procedures: the caller's text goes
        ' in and the final text comes back.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet

            ' This branch picks between a connection of the library's own and the caller's
            ' transaction.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbcmd)
            Else
                results = db.ExecuteDataSet(dbcmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            ' Only a non-NULL @error overwrites the caller's [error]. After a call with no error
            ' text, [error] keeps what it held on entry.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when it belongs to the caller's transaction.
            If transaction Is Nothing Then
                If dbcmd.Connection Is Nothing = False Then
                    If dbcmd.Connection.State = ConnectionState.Open Then
                        dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' For pr_x_r_ms_GetStatementNo4HO, this overload has no transaction and uses the default
    ''' connection string. It forwards a date and an org element id to the overload that takes both
    ''' a transaction and a connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_ms_GetStatementNo4HO(ByRef return_value As Nullable(Of Integer),
        p_date As Nullable(Of DateTime),
        p_orgelementid As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_ms_GetStatementNo4HO(Nothing, return_value, p_date, p_orgelementid, [error], debug, Nothing)

        Return result
    End Function
    ''' <summary>
    ''' Runs outside any transaction, against the named connection string, with the same date and
    ''' org element id forwarded.
    ''' </summary>
    Public Shared Function pr_x_r_ms_GetStatementNo4HO(ByRef return_value As Nullable(Of Integer),
        p_date As Nullable(Of DateTime),
        p_orgelementid As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_ms_GetStatementNo4HO(Nothing, return_value, p_date, p_orgelementid, [error], debug, connectionStringName)

        Return result
    End Function


    ''' <summary>
    ''' Joins the caller's transaction and forwards Nothing as the connection string name, so
    ''' ConfigManager's default name is used.
    ''' </summary>
    Public Shared Function pr_x_r_ms_GetStatementNo4HO(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer),
        p_date As Nullable(Of DateTime),
        p_orgelementid As Nullable(Of Integer),
        ByRef [error] As String,
        debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_x_r_ms_GetStatementNo4HO(transaction, return_value, p_date, p_orgelementid, [error], debug, Nothing)

        Return result
    End Function

End Class
