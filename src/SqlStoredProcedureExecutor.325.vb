' Wraps a set of SQL Server reporting stored procedures as shared functions that return each
' procedure's result sets as a DataSet. Each procedure has a full worker overload that takes a
' transaction and a connection string name. The shorter overloads pass Nothing for whichever of
' the two they omit and forward to that worker. The worker resolves a Database through the
' Enterprise Library factory and builds a stored-procedure command with a return value, one input
' per nullable argument, an in-out error string and a debug flag. It runs the command on its own
' connection or inside the caller's transaction, copies the return value and error text back into
' the ByRef arguments, and closes the connection only when it opened it.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full worker for pr_x_r_loanBalancing, which takes the account head id and as-on date. A
    ''' Nothing transaction runs the call on a connection the Database opens itself; a Nothing or
    ''' empty connectionStringName selects the configured default. return_value and [error] are
    ''' ByRef, so the caller sees the procedure's outputs in its own variables after the call
    ''' returns.
    ''' </summary>
    Public Shared Function pr_x_r_loanBalancing( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_asondate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? , _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike. The forwarding overloads rely on this, since
        ' they pass Nothing to mean "use ConfigManager.ConnectionStringName".
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name and every parameter name added below must match the procedure's
        ' declared names; a mismatch only shows up as a database error at execution time.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_loanBalancing")

        ' Because the direction is ReturnValue, the value passed in is not sent to the server. The
        ' slot only receives the procedure's RETURN status, which is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing argument becomes DBNull.Value so the procedure receives SQL NULL. A parameter
        ' whose Value is Nothing is treated by ADO.NET as not supplied, which would make the
        ' procedure use its default or fail for a required parameter.
        If p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)

        End If

        If p_asondate Is Nothing Then
            db.AddParameter(dbCommand, "@p_asondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_asondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)

        End If

        ' The caller's current [error] string is sent in and later replaced by whatever the
        ' procedure writes back, so a stale message passed in is visible to the procedure.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gives the in-out string a fixed 4000-character buffer. Without an explicit size the
        ' provider sizes it from the input value, so a short or null input could truncate or
        ' reject the message the procedure returns.
        dbCommand.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        End If

        Try
            ' The timeout comes from ConfigManager and must be set before execution; it applies to
            ' every procedure in this class alike.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' With no transaction the Database opens and manages its own connection. With a
            ' transaction the command runs on that transaction's connection, so it sees and joins
            ' the caller's uncommitted work.
            If transaction Is Nothing Then

                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are copied back only when they are not DBNull, otherwise the caller's
            ' variable keeps its old value. For example, a caller passing return_value = 5 gets 0
            ' back if the procedure returns 0, but still holds 5 if no return value arrives. The
            ' implicit Object-to-Integer conversion relies on Option Strict being off.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")

            End If
            ' The same rule applies to the error text: a NULL @error leaves the caller's [error]
            ' untouched rather than setting it to Nothing.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return retVal

        Catch ex As Exception
            ' Any failure, including a database error, propagates to the caller; the Finally block
            ' still runs first.
            Throw ex
        Finally
            ' The connection is closed only when this method owned it. A connection belonging to
            ' the caller's transaction must stay open so the caller can continue, commit or roll
            ' back.
            If transaction Is Nothing Then
                ' The command may hold no connection or an already closed one after
                ' ExecuteDataSet, so both are checked before calling Close.
                If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_r_loanDisbursementRecovery with no transaction and the default
    ''' connection string.
    ''' </summary>
    Public Shared Function pr_x_r_loanDisbursementRecovery( _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_detailssummary As System.Boolean?, _
        ByVal p_includeinterest As System.Boolean?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        ' Passing Nothing for both the transaction and the connection name makes the worker open
        ' its own connection from the configured default name.
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanDisbursementRecovery(Nothing, _
            return_value, _
            p_fromdate, _
            p_todate, _
            p_accountheadid, _
            p_detailssummary, _
            p_includeinterest, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload that targets a named connection string but still runs outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_r_loanDisbursementRecovery( _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_detailssummary As System.Boolean?, _
        ByVal p_includeinterest As System.Boolean?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanDisbursementRecovery(Nothing, _
            return_value, _
            p_fromdate, _
            p_todate, _
            p_accountheadid, _
            p_detailssummary, _
            p_includeinterest, _
            [error], _
            debug, _
            connectionStringName)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload that enlists in the caller's transaction using the default connection string name.
    ''' The caller keeps ownership of the transaction and its connection.
    ''' </summary>
    Public Shared Function pr_x_r_loanDisbursementRecovery( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_detailssummary As System.Boolean?, _
        ByVal p_includeinterest As System.Boolean?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanDisbursementRecovery(transaction, _
            return_value, _
            p_fromdate, _
            p_todate, _
            p_accountheadid, _
            p_detailssummary, _
            p_includeinterest, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_loanDisbursementRecovery, which takes a from/to date pair, an account
    ''' head, a details/summary flag and an include-interest flag. Each nullable input maps Nothing
    ''' to SQL NULL, and the outputs and connection handling follow the same rules as
    ''' pr_x_r_loanBalancing.
    ''' </summary>
    Public Shared Function pr_x_r_loanDisbursementRecovery( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_detailssummary As System.Boolean?, _
        ByVal p_includeinterest As System.Boolean?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Arguments reach this worker by position, with the dates before the account head here.
        ' The overloads above must keep that exact order, because swapped arguments of the same
        ' type would still compile.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_loanDisbursementRecovery")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' No check is made that p_fromdate is not after p_todate. Any pair, including one with
        ' NULL on either side, is passed to the procedure as given.
        If p_fromdate Is Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If

        If p_todate Is Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If

        If p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If

        ' Both Boolean flags are tri-state: True, False or NULL. Nothing is sent as NULL rather
        ' than False, so the procedure's own handling of NULL decides the behaviour.
        If p_detailssummary Is Nothing Then
            db.AddParameter(dbCommand, "@p_detailsSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_detailsSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_detailssummary)
        End If

        If p_includeinterest Is Nothing Then
            db.AddParameter(dbCommand, "@p_includeInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_includeInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_includeinterest)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000-character buffer is set right after the parameter is added. Setting it before
        ' execution is what lets the procedure write back a longer message than the caller sent.
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then

                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL return status leaves return_value as the caller passed it. Callers that need
            ' to detect a missing status should initialise it to Nothing first.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")

            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return retVal

        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule applies: this worker closes only a connection it opened,
            ' never one belonging to a supplied transaction.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_r_loanInterest, a date-range procedure with no account filter,
    ''' run outside a transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_loanInterest( _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanInterest(Nothing, _
            return_value, _
            p_fromdate, _
            p_todate, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload that selects a named connection string for pr_x_r_loanInterest while still running
    ''' without a transaction.
    ''' </summary>
    Public Shared Function pr_x_r_loanInterest( _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanInterest(Nothing, _
            return_value, _
            p_fromdate, _
            p_todate, _
            [error], _
            debug, _
            connectionStringName)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload that runs pr_x_r_loanInterest inside the caller's transaction on the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_loanInterest( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanInterest(transaction, _
            return_value, _
            p_fromdate, _
            p_todate, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_loanInterest. Only the two dates, the error string and the debug flag
    ''' are sent, in that order, alongside the return value.
    ''' </summary>
    Public Shared Function pr_x_r_loanInterest( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The stored procedure name is fixed here; the connection string name only chooses which
        ' database receives the call.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_loanInterest")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_fromdate Is Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If

        If p_todate Is Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If

        ' The error parameter is added before @debug in every worker. Because parameters are bound
        ' by name, this order matters only for readability, not for the call.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then

                ' The returned DataSet holds one table per result set the procedure produces. An
                ' empty report still yields a DataSet, possibly with zero tables or zero rows.
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")

            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return retVal

        Catch ex As Exception
            ' Exceptions from ExecuteDataSet skip the output copy-back, so return_value and
            ' [error] keep the caller's values when the call fails.
            Throw ex
        Finally
            ' With a supplied transaction the connection is left open for the caller, even after
            ' an exception.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_r_loanLedgerCard, keyed by a single loan id, run outside a
    ''' transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_loanLedgerCard( _
        ByRef return_value As System.Int32?, _
        ByVal p_loanid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanLedgerCard(Nothing, _
            return_value, _
            p_loanid, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload for pr_x_r_loanLedgerCard against a named connection string, outside any
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_x_r_loanLedgerCard( _
        ByRef return_value As System.Int32?, _
        ByVal p_loanid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanLedgerCard(Nothing, _
            return_value, _
            p_loanid, _
            [error], _
            debug, _
            connectionStringName)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload for pr_x_r_loanLedgerCard inside the caller's transaction, using the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_loanLedgerCard( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_loanid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanLedgerCard(transaction, _
            return_value, _
            p_loanid, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_loanLedgerCard. A Nothing p_loanid is sent as SQL NULL rather than
    ''' rejected here, so whether a NULL loan id is valid is left to the procedure.
    ''' </summary>
    Public Shared Function pr_x_r_loanLedgerCard( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_loanid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_loanLedgerCard")

        ' As in the other workers, return_value is only an output slot here and is overwritten
        ' after execution when the procedure returns a status.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_loanid Is Nothing Then
            db.AddParameter(dbCommand, "@p_loanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_loanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanid)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then

                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")

            End If
            ' A non-NULL @error value replaces [error] even when it is an empty string, so an
            ' empty result clears an earlier message.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return retVal

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_r_loanLossProvision, taking a date, an account head and a
    ''' from/to account id pair, run outside a transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_loanLossProvision( _
        ByRef return_value As System.Int32?, _
        ByVal p_date As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromaccountid As System.Int32?, _
        ByVal p_toaccountid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanLossProvision(Nothing, _
            return_value, _
            p_date, _
            p_accountheadid, _
            p_fromaccountid, _
            p_toaccountid, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload for pr_x_r_loanLossProvision against a named connection string, outside any
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_x_r_loanLossProvision( _
        ByRef return_value As System.Int32?, _
        ByVal p_date As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromaccountid As System.Int32?, _
        ByVal p_toaccountid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanLossProvision(Nothing, _
            return_value, _
            p_date, _
            p_accountheadid, _
            p_fromaccountid, _
            p_toaccountid, _
            [error], _
            debug, _
            connectionStringName)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload for pr_x_r_loanLossProvision inside the caller's transaction, using the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_loanLossProvision( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_date As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromaccountid As System.Int32?, _
        ByVal p_toaccountid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanLossProvision(transaction, _
            return_value, _
            p_date, _
            p_accountheadid, _
            p_fromaccountid, _
            p_toaccountid, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_loanLossProvision. All four inputs are independent nullables, so any
    ''' subset can be sent as NULL.
    ''' </summary>
    Public Shared Function pr_x_r_loanLossProvision( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_date As System.DateTime?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromaccountid As System.Int32?, _
        ByVal p_toaccountid As System.Int32?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_loanLossProvision")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_date Is Nothing Then
            db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        End If

        If p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If

        ' The from and to account ids are sent separately with no ordering check. For example,
        ' from = 900 and to = 100 reaches the procedure unchanged.
        If p_fromaccountid Is Nothing Then
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        End If

        If p_toaccountid Is Nothing Then
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            ' The timeout is assigned inside the Try, so a failure while reading the configured
            ' value also runs the Finally block.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then

                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return status and error text are read only after ExecuteDataSet has finished,
            ' which is when output parameter values are available.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")

            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return retVal

        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block runs on success and failure alike, and closes the connection only
            ' for calls made without a transaction.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_r_loanRecovery with no transaction and the default connection
    ''' string. Unlike pr_x_r_loanDisbursementRecovery, the account head comes before the dates
    ''' here.
    ''' </summary>
    Public Shared Function pr_x_r_loanRecovery( _
        ByRef return_value As System.Int32?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        ' Forwards by position with Nothing for the transaction and the connection name. Keeping
        ' the account-head-then-dates order here is what routes each value to the right parameter.
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanRecovery(Nothing, _
            return_value, _
            p_accountheadid, _
            p_fromdate, _
            p_todate, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload for pr_x_r_loanRecovery against a named connection string, outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_r_loanRecovery( _
        ByRef return_value As System.Int32?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean?, _
        ByVal connectionStringName As String _
        ) As System.Data.DataSet
        ' The connectionStringName is passed straight through; a Nothing or empty value still ends
        ' up on the configured default name in the worker.
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanRecovery(Nothing, _
            return_value, _
            p_accountheadid, _
            p_fromdate, _
            p_todate, _
            [error], _
            debug, _
            connectionStringName)
        Return retValue
    End Function

    ''' <summary>
    ''' Overload for pr_x_r_loanRecovery inside the caller's transaction, using the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_loanRecovery( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Int32?, _
        ByVal p_accountheadid As System.Int32?, _
        ByVal p_fromdate As System.DateTime?, _
        ByVal p_todate As System.DateTime?, _
        ByRef [error] As System.String, _
        ByVal debug As System.Boolean? _
        ) As System.Data.DataSet
        ' Forwards the caller's transaction with Nothing for the connection name. The caller keeps
        ' responsibility for committing or rolling back, and for closing that transaction's
        ' connection.
        Dim retValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_loanRecovery(transaction, _
            return_value, _
            p_accountheadid, _
            p_fromdate, _
            p_todate, _
            [error], _
            debug, _
            Nothing)
        Return retValue
    End Function
End Class
