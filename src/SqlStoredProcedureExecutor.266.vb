' Wraps stored procedures as shared functions of a partial class: each one turns .NET nullable
' arguments into command parameters, runs the procedure and returns its result sets as a DataSet.
' Every full-signature function follows the same path. It picks a Database from the given
' connection string name or the configured default, then builds the stored-procedure command. It
' adds a return-value slot, the inputs, any InputOutput slots and an @error text slot, executes,
' and copies non-null output values back into the ByRef arguments. Shorter overloads pass Nothing
' for the transaction, the connection string name or both, and forward to a fuller overload. With
' a transaction the command runs on it and the connection is left open; without one the function
' closes any connection the command still holds.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_dayend with p_orgelementid and p_userid and returns its result sets. The
    ''' procedure's return code, its p_out_exceptionaltransactions value and its error text come
    ''' back through the ByRef arguments. Pass a transaction to enlist the call, or Nothing to run
    ''' it on its own connection.
    ''' </summary>
    Public Shared Function pr_x_dayend(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef p_out_exceptionaltransactions As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' A connection string name that is Nothing or empty falls back to
        ' ConfigManager.ConnectionStringName, so forwarding overloads can pass Nothing and still
        ' reach the configured default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets the command type to StoredProcedure, so the parameters added
        ' below bind by name to the procedure's declared parameters instead of being spliced into
        ' SQL text.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_dayend")
        ' The value supplied for a ReturnValue parameter is not sent to the procedure; only the
        ' integer the procedure returns is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL.
        ' For example, p_orgelementid = Nothing gives @p_orgelementid = NULL, while 7 is sent as
        ' 7.
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgelementid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgelementid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput sends the caller's current value in and brings the procedure's final value
        ' out; the result is copied back below only when the procedure leaves it non-NULL.
        db.AddParameter(cmd, "@p_out_exceptionalTransactions", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_exceptionaltransactions)
        ' DbType.AnsiString is the non-Unicode string type, so the error text is exchanged as
        ' single-byte characters rather than Unicode.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An InputOutput string needs an explicit Size to hold the returned text, otherwise the
        ' size is taken from the input value. With 4000, any message the procedure writes is
        ' capped at 4000 characters.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The configured timeout applies to both execution paths below, transactional or not.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim __result As DataSet
            ' With a transaction, the command runs on that transaction's connection, so its work
            ' commits or rolls back together with the caller's other commands in the same
            ' transaction.
            If transaction Is Nothing Then
                __result = db.ExecuteDataSet(cmd)

            Else
                __result = db.ExecuteDataSet(cmd, transaction)

            End If
            ' Output values are only filled in after execution, which is why they are read here
            ' and not earlier. A DBNull result leaves the ByRef argument as the caller passed it
            ' in. For example, if the procedure sets no error text, [error] keeps its incoming
            ' value rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_exceptionalTransactions")) Then
                p_out_exceptionaltransactions = CType(db.GetParameterValue(cmd, "@p_out_exceptionalTransactions"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return __result
        Catch __exception As Exception
            Throw __exception
        Finally
            ' The connection is closed only when this function owns it. A caller-supplied
            ' transaction still needs its open connection for later commands and for the commit or
            ' rollback, so closing it here would break that transaction.
            If transaction Is Nothing Then
                If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Shortest pr_x_ddDelete overload: passes Nothing for both the transaction and the connection
    ''' string name, so the call runs outside any transaction against the configured default
    ''' database.
    ''' </summary>
    Public Shared Function pr_x_ddDelete(ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddDelete(Nothing, return_value, p_demanddraftid, p_enteredby, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Uses the given connection string name, which falls back to the default when empty, and runs
    ''' without a transaction.
    ''' </summary>
    Public Shared Function pr_x_ddDelete(ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddDelete(Nothing, return_value, p_demanddraftid, p_enteredby, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Enlists in the caller's transaction and passes Nothing as the connection string name, which
    ''' the full overload replaces with the configured default.
    ''' </summary>
    Public Shared Function pr_x_ddDelete(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddDelete(transaction, return_value, p_demanddraftid, p_enteredby, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_ddDelete(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_ddDelete")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_demanddraftid.HasValue Then
            db.AddParameter(cmd, "@p_DemandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_demanddraftid)
        Else
            db.AddParameter(cmd, "@p_DemandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character cap on the returned error text as in pr_x_dayend.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim __result As DataSet
            If transaction Is Nothing Then
                __result = db.ExecuteDataSet(cmd)

            Else
                __result = db.ExecuteDataSet(cmd, transaction)

            End If
            ' If execution throws, these lines are never reached: neither ByRef argument is
            ' changed, and the Finally block still closes a connection this function owns.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return __result
        Catch __exception As Exception
            Throw __exception
        Finally
            If transaction Is Nothing Then
                If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' The pr_x_ddPass overloads mirror pr_x_ddDelete, with the same arguments, forwarding rules
    ''' and outputs, and differ only in the procedure they run.
    ''' </summary>
    Public Shared Function pr_x_ddPass(ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddPass(Nothing, return_value, p_demanddraftid, p_enteredby, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_ddPass(ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddPass(Nothing, return_value, p_demanddraftid, p_enteredby, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_x_ddPass(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddPass(transaction, return_value, p_demanddraftid, p_enteredby, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Builds the same parameter set as pr_x_ddDelete and executes pr_x_ddPass. The DataSet holds
    ''' whatever result sets the procedure selects and has no tables if it selects none.
    ''' </summary>
    Public Shared Function pr_x_ddPass(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_ddPass")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_demanddraftid.HasValue Then
            db.AddParameter(cmd, "@p_demandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_demanddraftid)
        Else
            db.AddParameter(cmd, "@p_demandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An explicit Size is needed here too; a Nothing or short incoming [error] would otherwise
        ' leave no room for the message the procedure returns.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim __result As DataSet
            If transaction Is Nothing Then
                __result = db.ExecuteDataSet(cmd)

            Else
                __result = db.ExecuteDataSet(cmd, transaction)

            End If
            ' The return code and error text are copied back only when non-NULL, so callers who
            ' want to tell a fresh result from a stale one should reset these ByRef arguments
            ' before each call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return __result
        Catch __exception As Exception
            Throw __exception
        Finally
            ' When no transaction was supplied, an open connection left on the command is closed
            ' even after a failed execution, so repeated failing calls do not leave connections
            ' open.
            If transaction Is Nothing Then
                If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Shortest pr_x_ddSave overload: forwards every argument unchanged and in the same order,
    ''' adding Nothing for the transaction at the front and for the connection string name at the
    ''' end. return_value, p_outdemanddraftid, p_outnextinstrumentnumber, p_outtransactionnumber and
    ''' [error] are passed on ByRef, so values set by the overload it calls reach this method's
    ''' caller.
    ''' </summary>
    Public Shared Function pr_x_ddSave(ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_debitaccountheadid As Nullable(Of Int32), ByVal p_debitaccountid As Nullable(Of Int32), ByVal p_ddaccountheadid As Nullable(Of Int32), ByVal p_ddaccountid As Nullable(Of Int32), ByVal p_ddbanklistid As Nullable(Of Int32), ByVal p_ddbranchname As [String], ByVal p_ddnumber As Nullable(Of Int32), ByVal p_ddamount As Nullable(Of [Decimal]), ByVal p_realisedamount As Nullable(Of [Decimal]), ByVal p_chequenumber As Nullable(Of Int32), ByVal p_chequedate As Nullable(Of DateTime), ByVal p_ddinfavourof As [String], ByVal p_ddpostage As Nullable(Of [Decimal]), ByVal p_ddourcommission As Nullable(Of [Decimal]), ByVal p_ddservicecharges As Nullable(Of [Decimal]), ByVal p_ddothercharges As Nullable(Of [Decimal]), ByVal p_ddtheircommission As Nullable(Of [Decimal]), ByVal p_modeoftransaction As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactionsource As Nullable(Of Int32), ByRef p_outdemanddraftid As Nullable(Of Int32), ByRef p_outnextinstrumentnumber As Nullable(Of Int32), ByRef p_outtransactionnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), p_guid As Nullable(Of Guid), p_isibc As Nullable(Of Int32), p_billremarks As String, p_debitchqno As Nullable(Of Int32), p_debitchqdate As Nullable(Of DateTime), p_debitchqamount As Nullable(Of [Decimal])) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddSave(Nothing, return_value, p_demanddraftid, p_isdemanddraft, p_debitaccountheadid, p_debitaccountid, p_ddaccountheadid, p_ddaccountid, p_ddbanklistid, p_ddbranchname, p_ddnumber, p_ddamount, p_realisedamount, p_chequenumber, p_chequedate, p_ddinfavourof, p_ddpostage, p_ddourcommission, p_ddservicecharges, p_ddothercharges, p_ddtheircommission, p_modeoftransaction, p_enteredby, p_orgelementid, p_transactionsource, p_outdemanddraftid, p_outnextinstrumentnumber, p_outtransactionnumber, [error], debug, p_guid, p_isibc, p_billremarks, p_debitchqno, p_debitchqdate, p_debitchqamount, Nothing)
    End Function
    ''' <summary>
    ''' Same forwarding with a caller-chosen connection string name and no transaction. The argument
    ''' order must match the target overload exactly: many neighbouring parameters share a type,
    ''' such as the several Nullable(Of Decimal) charges, so a swap would still compile and send
    ''' values to the wrong procedure parameters.
    ''' </summary>
    Public Shared Function pr_x_ddSave(ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_debitaccountheadid As Nullable(Of Int32), ByVal p_debitaccountid As Nullable(Of Int32), ByVal p_ddaccountheadid As Nullable(Of Int32), ByVal p_ddaccountid As Nullable(Of Int32), ByVal p_ddbanklistid As Nullable(Of Int32), ByVal p_ddbranchname As [String], ByVal p_ddnumber As Nullable(Of Int32), ByVal p_ddamount As Nullable(Of [Decimal]), ByVal p_realisedamount As Nullable(Of [Decimal]), ByVal p_chequenumber As Nullable(Of Int32), ByVal p_chequedate As Nullable(Of DateTime), ByVal p_ddinfavourof As [String], ByVal p_ddpostage As Nullable(Of [Decimal]), ByVal p_ddourcommission As Nullable(Of [Decimal]), ByVal p_ddservicecharges As Nullable(Of [Decimal]), ByVal p_ddothercharges As Nullable(Of [Decimal]), ByVal p_ddtheircommission As Nullable(Of [Decimal]), ByVal p_modeoftransaction As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactionsource As Nullable(Of Int32), ByRef p_outdemanddraftid As Nullable(Of Int32), ByRef p_outnextinstrumentnumber As Nullable(Of Int32), ByRef p_outtransactionnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), p_guid As Nullable(Of Guid), p_isibc As Nullable(Of Int32), p_billremarks As String, p_debitchqno As Nullable(Of Int32), p_debitchqdate As Nullable(Of DateTime), p_debitchqamount As Nullable(Of [Decimal]), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddSave(Nothing, return_value, p_demanddraftid, p_isdemanddraft, p_debitaccountheadid, p_debitaccountid, p_ddaccountheadid, p_ddaccountid, p_ddbanklistid, p_ddbranchname, p_ddnumber, p_ddamount, p_realisedamount, p_chequenumber, p_chequedate, p_ddinfavourof, p_ddpostage, p_ddourcommission, p_ddservicecharges, p_ddothercharges, p_ddtheircommission, p_modeoftransaction, p_enteredby, p_orgelementid, p_transactionsource, p_outdemanddraftid, p_outnextinstrumentnumber, p_outtransactionnumber, [error], debug, p_guid, p_isibc, p_billremarks, p_debitchqno, p_debitchqdate, p_debitchqamount, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional pr_x_ddSave overload: passes the given transaction through and Nothing as the
    ''' connection string name. As in the overloads above, the ByRef outputs flow back to the caller
    ''' only after the forwarded call returns without throwing.
    ''' </summary>
    Public Shared Function pr_x_ddSave(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_demanddraftid As Nullable(Of Int32), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_debitaccountheadid As Nullable(Of Int32), ByVal p_debitaccountid As Nullable(Of Int32), ByVal p_ddaccountheadid As Nullable(Of Int32), ByVal p_ddaccountid As Nullable(Of Int32), ByVal p_ddbanklistid As Nullable(Of Int32), ByVal p_ddbranchname As [String], ByVal p_ddnumber As Nullable(Of Int32), ByVal p_ddamount As Nullable(Of [Decimal]), ByVal p_realisedamount As Nullable(Of [Decimal]), ByVal p_chequenumber As Nullable(Of Int32), ByVal p_chequedate As Nullable(Of DateTime), ByVal p_ddinfavourof As [String], ByVal p_ddpostage As Nullable(Of [Decimal]), ByVal p_ddourcommission As Nullable(Of [Decimal]), ByVal p_ddservicecharges As Nullable(Of [Decimal]), ByVal p_ddothercharges As Nullable(Of [Decimal]), ByVal p_ddtheircommission As Nullable(Of [Decimal]), ByVal p_modeoftransaction As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactionsource As Nullable(Of Int32), ByRef p_outdemanddraftid As Nullable(Of Int32), ByRef p_outnextinstrumentnumber As Nullable(Of Int32), ByRef p_outtransactionnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), p_guid As Nullable(Of Guid), p_isibc As Nullable(Of Int32), p_billremarks As String, p_debitchqno As Nullable(Of Int32), p_debitchqdate As Nullable(Of DateTime), p_debitchqamount As Nullable(Of [Decimal])) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_ddSave(transaction, return_value, p_demanddraftid, p_isdemanddraft, p_debitaccountheadid, p_debitaccountid, p_ddaccountheadid, p_ddaccountid, p_ddbanklistid, p_ddbranchname, p_ddnumber, p_ddamount, p_realisedamount, p_chequenumber, p_chequedate, p_ddinfavourof, p_ddpostage, p_ddourcommission, p_ddservicecharges, p_ddothercharges, p_ddtheircommission, p_modeoftransaction, p_enteredby, p_orgelementid, p_transactionsource, p_outdemanddraftid, p_outnextinstrumentnumber, p_outtransactionnumber, [error], debug, p_guid, p_isibc, p_billremarks, p_debitchqno, p_debitchqdate, p_debitchqamount, Nothing)
    End Function

End Class
