' Wraps five stored procedures as shared functions. Each one builds a command, binds its
' parameters and returns the procedure's result sets as a DataSet. For each procedure, the shorter
' overloads fill a missing transaction or connection-string name with Nothing and forward to one
' full overload, which does all of the database work. Because the ByRef arguments are passed
' straight through, values set in the full overload reach the original caller. A full overload
' picks a database by connection-string name and falls back to ConfigManager.ConnectionStringName.
' It binds every input and runs the command either on its own or inside the caller's transaction,
' then copies the return code, the @error text and any other output back into the ByRef arguments.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Transaction-aware overload that passes Nothing as the connection-string name, so the full
    ''' overload below uses ConfigManager.ConnectionStringName. return_value and [error] are ByRef
    ''' here and in the target, so whatever the full overload writes into them is what this caller
    ''' sees.
    ''' </summary>
    Public Shared Function pr_x_ChargeForMinimumBalanceCalculationV2(ByVal transaction As System.Data.Common.DbTransaction,
         ByRef return_value As System.Nullable(Of Int32),
         ByVal p_orgelementid As System.Nullable(Of Int32),
         ByVal p_fromdate As System.Nullable(Of DateTime),
         ByVal p_todate As System.Nullable(Of DateTime),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByVal p_amounttocharge As System.Nullable(Of Decimal),
         ByVal p_iscloseaccountifzerobalance As System.Nullable(Of Boolean),
         ByVal p_enteredby As System.Nullable(Of Int32),
         ByRef [error] As String,
         ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_ChargeForMinimumBalanceCalculationV2(transaction, return_value, p_orgelementid, p_fromdate, p_todate, p_accountheadid, p_accountid, p_amounttocharge, p_iscloseaccountifzerobalance, p_enteredby, [error], debug, Nothing)
        Return methodResult
    End Function

    ''' <summary>
    ''' Full overload and the only place that talks to the database for this procedure. Every
    ''' parameter is added on every call, whether or not the caller supplied a value, so the
    ''' procedure receives the complete set and a missing input arrives as SQL NULL. If execution
    ''' throws, the ByRef arguments keep their incoming values, because they are assigned only after
    ''' ExecuteDataSet returns.
    ''' </summary>
    Public Shared Function pr_x_ChargeForMinimumBalanceCalculationV2(ByVal transaction As System.Data.Common.DbTransaction,
         ByRef return_value As System.Nullable(Of Int32),
         ByVal p_orgelementid As System.Nullable(Of Int32),
         ByVal p_fromdate As System.Nullable(Of DateTime),
         ByVal p_todate As System.Nullable(Of DateTime),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByVal p_amounttocharge As System.Nullable(Of Decimal),
         ByVal p_iscloseaccountifzerobalance As System.Nullable(Of Boolean),
         ByVal p_enteredby As System.Nullable(Of Int32),
         ByRef [error] As String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured
        ' default name. Any other string is handed to DatabaseFactory as-is and has to name a
        ' connection string present in configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand sets the command type to StoredProcedure. The command text is
        ' therefore just the procedure name, and every value travels as a parameter rather than
        ' being spliced into SQL text.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_ChargeForMinimumBalanceCalculationV2")
        ' With the ReturnValue direction, the value passed here is not sent to the server. The
        ' slot only receives the procedure's integer return code, which is read back after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Each optional input uses the same two-branch pattern. With a value, the boxed number is
        ' bound, so p_orgelementid = 17 sends 17. With Nothing, DBNull.Value is bound so the
        ' procedure sees NULL; a plain null reference would be treated by ADO.NET as a parameter
        ' that was not supplied, rather than as NULL.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The decimal amount binds as DbType.Currency rather than DbType.Decimal. The provider
        ' therefore sends it as a money value, which holds at most four decimal places.
        If p_amounttocharge.HasValue = True Then
            db.AddParameter(dbCommand, "@p_amountToCharge", System.Data.DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_amounttocharge)
        Else
            db.AddParameter(dbCommand, "@p_amountToCharge", System.Data.DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_iscloseaccountifzerobalance.HasValue = True Then
            db.AddParameter(dbCommand, "@p_isCloseAccountIfZeroBalance", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_iscloseaccountifzerobalance)
        Else
            db.AddParameter(dbCommand, "@p_isCloseAccountIfZeroBalance", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            db.AddParameter(dbCommand, "@p_enteredBy", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current string is sent in as the starting value
        ' as well as receiving the message back. A caller that reuses a variable from an earlier
        ' call sends that earlier message to the procedure.
        db.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size, and here the buffer is 400
        ' characters. A 450-character message written by the procedure would therefore come back
        ' as only its first 400 characters. The indexer lookup requires the parameter to exist,
        ' which is why Size is set right after the AddParameter call.
        dbCommand.Parameters("@error").Size = 400
        ' This code only forwards debug like any other nullable input and never reads it itself.
        ' Nothing becomes NULL, as with the other inputs.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' CommandTimeout is measured in seconds. It is set inside the Try so that the Finally
            ' cleanup also runs if anything fails from this point on.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            ' Without a transaction, ExecuteDataSet opens a connection just for this call. With a
            ' transaction, the command runs on that transaction's connection, so its work commits
            ' or rolls back together with the caller's other commands. In that case the caller
            ' stays responsible for committing and closing.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return and output values are read only after ExecuteDataSet has consumed every
            ' result set, since ADO.NET fills them in at that point. When the server value is
            ' NULL, the ByRef argument is left as the caller passed it rather than being reset to
            ' Nothing.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
            End If
            ' If the procedure leaves @error NULL, [error] keeps its incoming text. A caller that
            ' passes "x" and gets no message back still sees "x", so callers that test for an
            ' empty result should clear the variable before the call.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup applies only when no transaction was given. A transaction's connection
            ' belongs to the caller and must stay open for later commands. The Nothing and State
            ' checks let this step do nothing when the connection was already closed or never
            ' attached to the command.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Simplest Posting overload. It passes Nothing for both the transaction and the
    ''' connection-string name, so the call runs on its own connection against the default
    ''' configured database.
    ''' </summary>
    Public Shared Function pr_x_ChargeForMinimumBalancePosting(ByRef return_value As System.Nullable(Of Int32),
                                                         ByVal p_orgelementid As System.Nullable(Of Int32),
                                                         ByVal p_fromdate As System.Nullable(Of DateTime),
                                                         ByVal p_todate As System.Nullable(Of DateTime),
                                                         ByVal p_accountheadid As System.Nullable(Of Int32),
                                                         ByVal p_workingdate As System.Nullable(Of DateTime),
                                                         ByVal p_enteredby As System.Nullable(Of Int32),
                                                         ByRef [error] As String,
                                                         ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwarding the ByRef arguments directly lets return_value and [error] set by the full
        ' overload flow back to this caller.
        Dim methodResult As System.Data.DataSet = pr_x_ChargeForMinimumBalancePosting(Nothing, return_value, p_orgelementid, p_fromdate, p_todate, p_accountheadid, p_workingdate, p_enteredby, [error], debug, Nothing)
        Return methodResult
    End Function
    ''' <summary>
    ''' Posting overload with a chosen connection-string name but no transaction. A Nothing or empty
    ''' name still falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_x_ChargeForMinimumBalancePosting(ByRef return_value As System.Nullable(Of Int32),
                                                         ByVal p_orgelementid As System.Nullable(Of Int32),
                                                         ByVal p_fromdate As System.Nullable(Of DateTime),
                                                         ByVal p_todate As System.Nullable(Of DateTime),
                                                         ByVal p_accountheadid As System.Nullable(Of Int32),
                                                         ByVal p_workingdate As System.Nullable(Of DateTime),
                                                         ByVal p_enteredby As System.Nullable(Of Int32),
                                                         ByRef [error] As String,
                                                         ByVal debug As System.Nullable(Of Boolean),
                                                         ByVal connectionStringName As String) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_ChargeForMinimumBalancePosting(Nothing, return_value, p_orgelementid, p_fromdate, p_todate, p_accountheadid, p_workingdate, p_enteredby, [error], debug, connectionStringName)
        Return methodResult
    End Function
    ''' <summary>
    ''' Posting overload that runs inside the caller's transaction against the default connection
    ''' string. The transaction comes first and the connection-string name, fixed to Nothing here,
    ''' comes last, matching the full overload's argument order.
    ''' </summary>
    Public Shared Function pr_x_ChargeForMinimumBalancePosting(ByVal transaction As System.Data.Common.DbTransaction,
                                                         ByRef return_value As System.Nullable(Of Int32),
                                                         ByVal p_orgelementid As System.Nullable(Of Int32),
                                                         ByVal p_fromdate As System.Nullable(Of DateTime),
                                                         ByVal p_todate As System.Nullable(Of DateTime),
                                                         ByVal p_accountheadid As System.Nullable(Of Int32),
                                                         ByVal p_workingdate As System.Nullable(Of DateTime),
                                                         ByVal p_enteredby As System.Nullable(Of Int32),
                                                         ByRef [error] As String,
                                                         ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_ChargeForMinimumBalancePosting(transaction, return_value, p_orgelementid, p_fromdate, p_todate, p_accountheadid, p_workingdate, p_enteredby, [error], debug, Nothing)
        Return methodResult
    End Function
    ''' <summary>
    ''' Full Posting overload, with the same build-execute-read shape as the calculation call above.
    ''' Its inputs differ: after the account head it sends a working date, and it has no account id,
    ''' amount or close flag. The procedure's result sets are returned unchanged as a DataSet.
    ''' </summary>
    Public Shared Function pr_x_ChargeForMinimumBalancePosting(ByVal transaction As System.Data.Common.DbTransaction,
                                                         ByRef return_value As System.Nullable(Of Int32),
                                                         ByVal p_orgelementid As System.Nullable(Of Int32),
                                                         ByVal p_fromdate As System.Nullable(Of DateTime),
                                                         ByVal p_todate As System.Nullable(Of DateTime),
                                                         ByVal p_accountheadid As System.Nullable(Of Int32),
                                                         ByVal p_workingdate As System.Nullable(Of DateTime),
                                                         ByVal p_enteredby As System.Nullable(Of Int32),
                                                         ByRef [error] As String,
                                                         ByVal debug As System.Nullable(Of Boolean),
                                                         ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        ' Nothing or "" selects the configured default name; any other string must name a
        ' configured connection string.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If
        ' The procedure name is the whole command text. Parameter names below must match the
        ' procedure's own names, because they are bound by name.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_ChargeForMinimumBalancePosting")
        ' The ReturnValue slot ignores the incoming return_value and only carries the procedure's
        ' return code back.
        db.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' For each nullable input, a present value is bound as-is and Nothing becomes
        ' DBNull.Value, so the procedure sees NULL instead of a missing parameter.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The single working date follows the same rule: Nothing sends NULL, and a value such as a
        ' DateTime for the posting day is passed through unchanged.
        If p_workingdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_workingDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(dbCommand, "@p_workingDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            db.AddParameter(dbCommand, "@p_enteredBy", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current [error] text goes in as the starting value, since the parameter is
        ' InputOutput.
        db.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The output buffer is 400 characters, as in the calculation call, so longer messages are
        ' cut to that length on return.
        dbCommand.Parameters("@error").Size = 400
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout in seconds is set inside the Try, so the Finally still closes a
            ' self-opened connection if execution fails.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            ' The transaction decides whether this call has its own connection or joins the
            ' caller's unit of work.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are read after all result sets are filled. NULL values leave the caller's
            ' ByRef variables untouched.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, that is, when no transaction
            ' was supplied and it is still open.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Overloads for pr_x_CheckAccClosTransEntry take just an account id and an org element id.
    ''' This one uses no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_x_CheckAccClosTransEntry(ByRef return_value As System.Nullable(Of Int32),
                                                       ByVal p_accountid As System.Nullable(Of Int32),
                                                       ByVal p_orgelementid As System.Nullable(Of Int32),
                                                       ByRef [error] As String,
                                                       ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Both ByRef outputs are passed straight through, so their final values come from the full
        ' overload.
        Dim methodResult As System.Data.DataSet = pr_x_CheckAccClosTransEntry(Nothing, return_value, p_accountid, p_orgelementid, [error], debug, Nothing)
        Return methodResult
    End Function
    ''' <summary>
    ''' Named-connection variant without a transaction; Nothing or "" still selects the default
    ''' name.
    ''' </summary>
    Public Shared Function pr_x_CheckAccClosTransEntry(ByRef return_value As System.Nullable(Of Int32),
                                                       ByVal p_accountid As System.Nullable(Of Int32),
                                                       ByVal p_orgelementid As System.Nullable(Of Int32),
                                                       ByRef [error] As String,
                                                       ByVal debug As System.Nullable(Of Boolean),
                                                       ByVal connectionStringName As String) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckAccClosTransEntry(Nothing, return_value, p_accountid, p_orgelementid, [error], debug, connectionStringName)
        Return methodResult
    End Function
    ''' <summary>
    ''' Transaction variant that uses the default connection string by passing Nothing for the name.
    ''' </summary>
    Public Shared Function pr_x_CheckAccClosTransEntry(ByVal transaction As System.Data.Common.DbTransaction,
                                                       ByRef return_value As System.Nullable(Of Int32),
                                                       ByVal p_accountid As System.Nullable(Of Int32),
                                                       ByVal p_orgelementid As System.Nullable(Of Int32),
                                                       ByRef [error] As String,
                                                       ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckAccClosTransEntry(transaction, return_value, p_accountid, p_orgelementid, [error], debug, Nothing)
        Return methodResult
    End Function
    Public Shared Function pr_x_CheckAccClosTransEntry(ByVal transaction As System.Data.Common.DbTransaction,
                                                       ByRef return_value As System.Nullable(Of Int32),
                                                       ByVal p_accountid As System.Nullable(Of Int32),
                                                       ByVal p_orgelementid As System.Nullable(Of Int32),
                                                       ByRef [error] As String,
                                                       ByVal debug As System.Nullable(Of Boolean),
                                                       ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        ' Empty and Nothing names select the configured default; other names go to DatabaseFactory
        ' unchanged.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If
        ' The command text is the procedure name alone, and both ids travel as bound parameters.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_CheckAccClosTransEntry")
        db.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A missing account id or org element id becomes DBNull.Value; a value such as 42 is sent
        ' as 42.
        If p_accountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput means the caller's existing [error] text is sent before the procedure can
        ' overwrite it.
        db.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' 4000 is the longest message that comes back from this procedure through this parameter;
        ' any extra characters are cut.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            ' With no transaction the call gets its own connection; otherwise it runs on the
            ' caller's transaction.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is copied back only when the server supplies one; otherwise
            ' return_value keeps its incoming value.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; a caller's transaction
            ' connection is left open.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' In this group, p_isdebit is ByRef because the procedure writes a value back into it. debug
    ''' is a nullable Int32 here, not a Boolean, so callers pass a number such as 1 or 0 instead of
    ''' True or False.
    ''' </summary>
    Public Shared Function pr_x_CheckCreditOrDebitEntry(ByRef return_value As System.Nullable(Of Int32),
                                                        ByVal p_transdescriptionid As System.Nullable(Of Int32),
                                                        ByVal p_scrollid As System.Nullable(Of Int32),
                                                        ByRef p_isdebit As System.Nullable(Of Int32),
                                                        ByRef [error] As String,
                                                        ByVal debug As System.Nullable(Of Int32)) As System.Data.DataSet
        ' Forwards Nothing for the transaction and the connection-string name. return_value,
        ' p_isdebit and [error] all pass by reference to the full overload.
        Dim methodResult As System.Data.DataSet = pr_x_CheckCreditOrDebitEntry(Nothing, return_value, p_transdescriptionid, p_scrollid, p_isdebit, [error], debug, Nothing)
        Return methodResult
    End Function
    ''' <summary>
    ''' Named-connection variant without a transaction; Nothing or "" falls back to the default
    ''' name.
    ''' </summary>
    Public Shared Function pr_x_CheckCreditOrDebitEntry(ByRef return_value As System.Nullable(Of Int32),
                                                        ByVal p_transdescriptionid As System.Nullable(Of Int32),
                                                        ByVal p_scrollid As System.Nullable(Of Int32),
                                                        ByRef p_isdebit As System.Nullable(Of Int32),
                                                        ByRef [error] As String,
                                                        ByVal debug As System.Nullable(Of Int32),
                                                        ByVal connectionStringName As String) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckCreditOrDebitEntry(Nothing, return_value, p_transdescriptionid, p_scrollid, p_isdebit, [error], debug, connectionStringName)
        Return methodResult
    End Function
    ''' <summary>
    ''' Transaction variant that passes Nothing as the connection-string name, so the default
    ''' configured database is used.
    ''' </summary>
    Public Shared Function pr_x_CheckCreditOrDebitEntry(ByVal transaction As System.Data.Common.DbTransaction,
                                                        ByRef return_value As System.Nullable(Of Int32),
                                                        ByVal p_transdescriptionid As System.Nullable(Of Int32),
                                                        ByVal p_scrollid As System.Nullable(Of Int32),
                                                        ByRef p_isdebit As System.Nullable(Of Int32),
                                                        ByRef [error] As String,
                                                        ByVal debug As System.Nullable(Of Int32)) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckCreditOrDebitEntry(transaction, return_value, p_transdescriptionid, p_scrollid, p_isdebit, [error], debug, Nothing)
        Return methodResult
    End Function
    Public Shared Function pr_x_CheckCreditOrDebitEntry(ByVal transaction As System.Data.Common.DbTransaction,
                                                        ByRef return_value As System.Nullable(Of Int32),
                                                        ByVal p_transdescriptionid As System.Nullable(Of Int32),
                                                        ByVal p_scrollid As System.Nullable(Of Int32),
                                                        ByRef p_isdebit As System.Nullable(Of Int32),
                                                        ByRef [error] As String,
                                                        ByVal debug As System.Nullable(Of Int32),
                                                        ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        ' Nothing or "" uses ConfigManager.ConnectionStringName; any other name must be
        ' configured.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_CheckCreditOrDebitEntry")
        db.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Optional ids are bound as their value when present and as DBNull.Value when Nothing.
        If p_transdescriptionid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_transDescriptionId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_transdescriptionid)
        Else
            db.AddParameter(dbCommand, "@p_transDescriptionId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_scrollid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_scrollid", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_scrollid)
        Else
            db.AddParameter(dbCommand, "@p_scrollid", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput: the caller's current p_isdebit is sent in, and the procedure's value is
        ' read back after execution.
        db.AddParameter(dbCommand, "@p_IsDebit", System.Data.DbType.Int32, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, p_isdebit)
        db.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' @error has a 4000-character buffer here, so messages up to that length return intact.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            ' @debug binds as DbType.Int32, matching the Int32 type of the debug argument in this
            ' group.
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            ' Without a transaction, the call opens its own connection; with one, it joins the
            ' caller's transaction.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
            End If
            ' p_isdebit is copied back only when the procedure returns a non-NULL value. If the
            ' caller passes Nothing and the procedure sets 1, the caller sees 1; if the procedure
            ' leaves it NULL, the caller still holds Nothing.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_IsDebit"))) Then
                p_isdebit = CType(db.GetParameterValue(dbCommand, "@p_IsDebit"), Global.System.Nullable(Of Global.System.Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied, since a
            ' transaction's connection belongs to the caller.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_x_CheckDateRangeForAverageMinimumBalance for an account head and a date range.
    ''' Inputs without a value go as SQL NULL, and return_value and [error] are updated in place
    ''' after the call.
    ''' </summary>
    Public Shared Function pr_x_CheckDateRangeForAverageMinimumBalance(ByVal transaction As System.Data.Common.DbTransaction,
                                                                       ByRef return_value As System.Nullable(Of Int32),
                                                                       ByVal accountheadid As System.Nullable(Of Int32),
                                                                       ByVal fromdate As System.Nullable(Of DateTime),
                                                                       ByVal todate As System.Nullable(Of DateTime),
                                                                       ByRef [error] As String,
                                                                       ByVal debug As System.Nullable(Of Boolean),
                                                                       ByVal connectionStringName As String) As System.Data.DataSet
        ' This is the full overload for the date-range check; the shorter overloads after it
        ' forward here with Nothing filled in.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This procedure's parameter names drop the p_ prefix used by the others (@AccountHeadId,
        ' @FromDate, @ToDate). Binding is by name, so these exact spellings are what the procedure
        ' receives.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_CheckDateRangeForAverageMinimumBalance")
        db.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(dbCommand, "@AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@FromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(dbCommand, "@FromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If todate.HasValue = True Then
            db.AddParameter(dbCommand, "@ToDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, todate)
        Else
            db.AddParameter(dbCommand, "@ToDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The @error buffer is 4000 characters, so the procedure's message is returned up to that
        ' length.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout in seconds is set inside the Try, so the Finally still runs if anything
            ' fails from here on.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            ' The transaction decides whether execution uses a connection of its own or the
            ' caller's transaction connection.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it, meaning no transaction and
            ' still open.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Date-range overload with no transaction and the default connection string. It passes its
    ''' ByRef outputs straight to the full overload above.
    ''' </summary>
    Public Shared Function pr_x_CheckDateRangeForAverageMinimumBalance(ByRef return_value As System.Nullable(Of Int32),
                                                                       ByVal accountheadid As System.Nullable(Of Int32),
                                                                       ByVal fromdate As System.Nullable(Of DateTime),
                                                                       ByVal todate As System.Nullable(Of DateTime),
                                                                       ByRef [error] As String,
                                                                       ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckDateRangeForAverageMinimumBalance(Nothing, return_value, accountheadid, fromdate, todate, [error], debug, Nothing)
        Return methodResult
    End Function
    ''' <summary>
    ''' Date-range overload that chooses a connection-string name without a transaction; an empty or
    ''' Nothing name still uses the configured default.
    ''' </summary>
    Public Shared Function pr_x_CheckDateRangeForAverageMinimumBalance(ByRef return_value As System.Nullable(Of Int32),
                                                                       ByVal accountheadid As System.Nullable(Of Int32),
                                                                       ByVal fromdate As System.Nullable(Of DateTime),
                                                                       ByVal todate As System.Nullable(Of DateTime),
                                                                       ByRef [error] As String,
                                                                       ByVal debug As System.Nullable(Of Boolean),
                                                                       ByVal connectionStringName As String) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckDateRangeForAverageMinimumBalance(Nothing, return_value, accountheadid, fromdate, todate, [error], debug, connectionStringName)
        Return methodResult
    End Function
    ''' <summary>
    ''' Date-range overload that joins the caller's transaction and uses the default
    ''' connection-string name by passing Nothing.
    ''' </summary>
    Public Shared Function pr_x_CheckDateRangeForAverageMinimumBalance(ByVal transaction As System.Data.Common.DbTransaction,
                                                                       ByRef return_value As System.Nullable(Of Int32),
                                                                       ByVal accountheadid As System.Nullable(Of Int32),
                                                                       ByVal fromdate As System.Nullable(Of DateTime),
                                                                       ByVal todate As System.Nullable(Of DateTime),
                                                                       ByRef [error] As String,
                                                                       ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim methodResult As System.Data.DataSet = pr_x_CheckDateRangeForAverageMinimumBalance(transaction, return_value, accountheadid, fromdate, todate, [error], debug, Nothing)
        Return methodResult
    End Function

End Class
