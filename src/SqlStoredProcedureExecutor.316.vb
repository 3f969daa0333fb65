' Wraps SQL Server stored procedures as shared functions that return each procedure's result sets
' as a DataSet. Most procedures come with shorter overloads that pass Nothing for the transaction,
' the connection name or both, and forward to the full overload that does the work. The full
' overload gets a Database from the Enterprise Library factory and builds a stored-procedure
' command. It binds the inputs, sending DBNull for any Nullable without a value, along with the
' return code and an @error in/out string. It then runs the command either standalone or inside
' the caller's transaction, and copies the return code and @error back through ByRef arguments.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' pr_x_r_getCustomerNameByChartOfAccount
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getCustomerNameByChartOfAccount(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' A new Database is resolved on every call; nothing is kept between calls of this method.
        Dim db As Database

        ' A null or empty connectionStringName falls back to the configured default, so passing ""
        ' behaves exactly like passing Nothing.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' A non-empty name goes to the factory as given and must match a configured connection
            ' entry; if resolution fails here, it fails before the Try block, so the Finally
            ' cleanup never runs for it.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command's type is StoredProcedure and its text must match the procedure name on the
        ' server; each parameter added below is matched to the procedure by its name.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getCustomerNameByChartOfAccount")

        ' Because the direction is ReturnValue, the incoming return_value is not sent as input;
        ' after execution the server's RETURN code is read back under the fixed name
        ' @RETURN_VALUE.
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with a value is sent as that value, and Nothing becomes DBNull.Value, so the
        ' procedure sees SQL NULL; for example, p_accountheadid = 17 sends 17, while Nothing sends
        ' NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Because @error is InputOutput, the caller's current text goes in, and whatever the
        ' procedure sets comes back into the ByRef [error] after execution.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The AddParameter overload used takes no size, so the length is set here; an output
        ' string needs a size to come back, and 4000 caps the returned text at 4000 characters.
        dbcmd.Parameters("@error").Size = 4000

        ' @debug follows the same three-way rule: True, False, or NULL when the caller passes
        ' Nothing.
        If debug.HasValue Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Execution runs under Try so that the Finally block can close a connection the command
        ' opened, even when execution fails.
        Try

            ' The timeout comes from shared configuration, not from the caller; if the procedure
            ' runs longer than this, an exception reaches the caller.
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim ds As DataSet
            ' With no transaction, the library opens and closes its own connection; with one, the
            ' command runs on the transaction's connection, so that transaction must belong to the
            ' same database and still be open.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If

            ' Output values can only be read after execution, which is why they are fetched here.
            ' A DBNull return code leaves the caller's return_value as it was passed in.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
                ' The Object from GetParameterValue converts implicitly to Nullable(Of Int32); for
                ' example, a procedure ending with RETURN 0 sets return_value to 0.
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If


            ' If the procedure leaves @error NULL, [error] keeps its value from entry; a caller
            ' that passes "" gets "" back.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@error")) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If

            ' The DataSet holds one table per result set, in the order the procedure emits them.
            ' It is returned even when @error was filled, so callers must check [error] and
            ' return_value themselves.
            Return ds
        Catch ex As Exception
            ' Exceptions propagate to the caller. Outputs are copied only after execution, so a
            ' failure during execution leaves both ByRef arguments as they were passed in.
            Throw ex
        Finally
            ' The connection is closed only when this call owns it: no transaction was supplied, a
            ' connection exists, and it is still open. A caller's transaction connection is left
            ' open so the caller can commit or roll back.
            If (transaction Is Nothing) AndAlso (Not dbcmd.Connection Is Nothing) AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_x_r_getDemandOverdueRecovery
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDemandOverdueRecovery(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of System.DateTime), p_todate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), p_demandrecovery As Nullable(Of Boolean), p_summaryflag As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' This overload passes no transaction and no connection name, so the call runs on its own
        ' connection against the default database; the typed Nothing values bind it to the
        ' eleven-argument overload.
        Return pr_x_r_getDemandOverdueRecovery(DirectCast(Nothing, DbTransaction), return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, p_demandrecovery, p_summaryflag, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getDemandOverdueRecovery
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDemandOverdueRecovery(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of System.DateTime), p_todate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), p_demandrecovery As Nullable(Of Boolean), p_summaryflag As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' A named connection is supplied but still no transaction, so the full overload manages
        ' its own connection.
        Return pr_x_r_getDemandOverdueRecovery(DirectCast(Nothing, DbTransaction), return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, p_demandrecovery, p_summaryflag, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' pr_x_r_getDemandOverdueRecovery
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDemandOverdueRecovery(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of System.DateTime), p_todate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), p_demandrecovery As Nullable(Of Boolean), p_summaryflag As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' This overload joins the caller's transaction but uses the default connection name; the
        ' transaction must come from that same database.
        Return pr_x_r_getDemandOverdueRecovery(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, p_demandrecovery, p_summaryflag, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getDemandOverdueRecovery
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDemandOverdueRecovery(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of System.DateTime), p_todate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), p_demandrecovery As Nullable(Of Boolean), p_summaryflag As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Resolves the database, binds parameters, executes and cleans up exactly like
        ' pr_x_r_getCustomerNameByChartOfAccount, but with six business inputs.
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure receives @RETURN_VALUE, six inputs, @error and @debug, each bound by name.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getDemandOverdueRecovery")

        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each input below is optional on its own, and Nothing sends NULL for that parameter
        ' alone.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbcmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The two dates are independent; for example, p_fromdate set and p_todate Nothing sends a
        ' date for @p_fromDate and NULL for @p_toDate, and the procedure decides what an open
        ' range means.
        If p_fromdate.HasValue Then
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbcmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate.HasValue Then
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbcmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The same organisation-element filter shape is used by pr_x_r_getFormAAuditedBalanceSheet
        ' below.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbcmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbcmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' These Booleans are three-valued on the wire, True, False or NULL, so Nothing is not the
        ' same as False.
        If p_demandrecovery.HasValue Then
            db.AddParameter(dbcmd, "@p_demandRecovery", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_demandrecovery)
        Else
            db.AddParameter(dbcmd, "@p_demandRecovery", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The flag passes through unchanged; this wrapper never interprets it.
        If p_summaryflag.HasValue Then
            db.AddParameter(dbcmd, "@p_SummaryFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_summaryflag)
        Else
            db.AddParameter(dbcmd, "@p_SummaryFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Uses the same in/out @error binding and 4000-character cap as the other procedures.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' The timeout is set before execution, inside Try, so a timeout exception still
            ' triggers the Finally cleanup.
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim ds As DataSet
            ' Ownership depends on the transaction argument: if it is Nothing, the library owns
            ' the connection; otherwise the caller does.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If

            ' The return code is copied back only when the server supplied one.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If


            ' The error text returns only when the procedure set @error to a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@error")) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction, the connection is deliberately left open here.
            If (transaction Is Nothing) AndAlso (Not dbcmd.Connection Is Nothing) AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_x_r_getDenominatorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDenominatorList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' This overload uses the default database with no transaction; the typed Nothing values
        ' select the five-argument overload.
        Return pr_x_r_getDenominatorList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getDenominatorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDenominatorList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' A named database is used with no transaction, so the full overload opens and closes its
        ' own connection.
        Return pr_x_r_getDenominatorList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' pr_x_r_getDenominatorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDenominatorList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' The call joins the caller's transaction on the default connection name.
        Return pr_x_r_getDenominatorList(transaction, return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getDenominatorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDenominatorList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Same flow as the other full overloads, but the procedure takes no business inputs.
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Only the return code, @error and @debug are bound, so the DataSet depends entirely on
        ' the procedure's own query.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getDenominatorList")

        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Even without inputs, @error stays InputOutput, so a value passed in reaches the
        ' procedure.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim ds As DataSet
            ' Chooses between a connection owned by the call and the caller's transaction.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If

            ' A DBNull return code leaves return_value untouched.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbcmd, "@error")) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If

            ' The DataSet is returned regardless of the return code; interpreting that code is
            ' left to the caller.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls made without a transaction.
            If (transaction Is Nothing) AndAlso (Not dbcmd.Connection Is Nothing) AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_x_r_getDrawnBankList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDrawnBankList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' This overload uses the default database with no transaction and forwards to the
        ' five-argument overload.
        Return pr_x_r_getDrawnBankList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getDrawnBankList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDrawnBankList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' The given connection name is used with no transaction.
        Return pr_x_r_getDrawnBankList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' pr_x_r_getDrawnBankList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDrawnBankList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' The caller's transaction is used with the default connection name.
        Return pr_x_r_getDrawnBankList(transaction, return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getDrawnBankList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getDrawnBankList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Same shape as pr_x_r_getDenominatorList: no business inputs, only the return code,
        ' @error and @debug.
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name must exist on the database the factory resolved above.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getDrawnBankList")

        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The in/out error text is capped at 4000 characters by the Size set below.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim ds As DataSet
            ' With a transaction, execution joins it, and the connection stays open afterwards for
            ' the caller.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If

            ' The return code is read after execution and copied back when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If


            ' The error text is copied back only when the procedure assigned it.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@error")) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If

            ' Returns the result sets even if the procedure reported an error through @error or
            ' its return code.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open past this call.
            If (transaction Is Nothing) AndAlso (Not dbcmd.Connection Is Nothing) AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_x_r_getFormAAuditedBalanceSheet
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getFormAAuditedBalanceSheet(ByRef return_value As Nullable(Of Int32), p_asondate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' This overload passes no transaction and the default database, binding to the
        ' seven-argument overload.
        Return pr_x_r_getFormAAuditedBalanceSheet(DirectCast(Nothing, DbTransaction), return_value, p_asondate, p_orgelementid, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getFormAAuditedBalanceSheet
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getFormAAuditedBalanceSheet(ByRef return_value As Nullable(Of Int32), p_asondate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' A named database is used, and the call owns its connection.
        Return pr_x_r_getFormAAuditedBalanceSheet(DirectCast(Nothing, DbTransaction), return_value, p_asondate, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' pr_x_r_getFormAAuditedBalanceSheet
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getFormAAuditedBalanceSheet(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_asondate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' The call runs within the caller's transaction on the default database.
        Return pr_x_r_getFormAAuditedBalanceSheet(transaction, return_value, p_asondate, p_orgelementid, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getFormAAuditedBalanceSheet
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getFormAAuditedBalanceSheet(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_asondate As Nullable(Of System.DateTime), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Binds one date and one organisation-element id, then follows the shared
        ' execute-and-copy-back flow.
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name must match the server exactly.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getFormAAuditedBalanceSheet")

        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A single as-on date; Nothing sends NULL, and the procedure decides what an absent date
        ' means.
        If p_asondate.HasValue Then
            db.AddParameter(dbcmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbcmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Nothing here sends NULL for @p_orgElementId rather than any default id.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbcmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbcmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Same in/out @error binding, with its Size fixed on the next line.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim ds As DataSet
            ' The transaction decides both which connection runs the command and who closes it.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If

            ' A NULL return code keeps the caller's previous return_value.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If


            ' A NULL @error keeps the caller's previous [error].
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@error")) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup closes only a connection this call opened, never one belonging to a
            ' transaction.
            If (transaction Is Nothing) AndAlso (Not dbcmd.Connection Is Nothing) AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_x_r_getGaurantorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getGaurantorList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' This overload uses the default database with no transaction and forwards to the
        ' five-argument overload.
        Return pr_x_r_getGaurantorList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getGaurantorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getGaurantorList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' A named connection is used, and the connection is opened and closed within the call.
        Return pr_x_r_getGaurantorList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' pr_x_r_getGaurantorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getGaurantorList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' The call joins the caller's transaction; closing that connection is left to the caller.
        Return pr_x_r_getGaurantorList(transaction, return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' pr_x_r_getGaurantorList
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getGaurantorList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Another procedure with no inputs: only the return code, @error and @debug are bound.
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The name is passed verbatim and must match the procedure as it exists on the server.
        Dim dbcmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getGaurantorList")

        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @error goes in with the caller's text and comes back with the procedure's.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim ds As DataSet
            ' Without a transaction, the library handles opening the connection itself.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If

            ' The return code is copied into the ByRef argument only when the server provided one.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If


            ' The error text is copied only when it is non-NULL, so a prior value survives a
            ' silent success.
            If Not IsDBNull(db.GetParameterValue(dbcmd, "@error")) Then
                [error] = db.GetParameterValue(dbcmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only if it is open, no transaction was passed, and it
            ' exists.
            If (transaction Is Nothing) AndAlso (Not dbcmd.Connection Is Nothing) AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_x_r_getGenderWiseLoanAndDeposits
    ''' </summary>
    ''' <returns>Returns - DataSet</returns>
    Public Shared Function pr_x_r_getGenderWiseLoanAndDeposits(ByRef return_value As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), p_accounttype As String, p_accounthead As Nullable(Of Int32), p_date As Nullable(Of System.DateTime), p_gender As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' Supplies Nothing for both the transaction and the connection name. Unlike the other
        ' inputs, p_accounttype is a plain String rather than a Nullable, and it is forwarded
        ' unchanged.
        Return pr_x_r_getGenderWiseLoanAndDeposits(DirectCast(Nothing, DbTransaction), return_value, p_orgelementid, p_accounttype, p_accounthead, p_date, p_gender, [error], debug, DirectCast(Nothing, String))
    End Function


End Class
