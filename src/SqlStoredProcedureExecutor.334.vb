' Runs seven stored procedures through Enterprise Library's Database abstraction and returns each
' one's result sets as a DataSet. The procedure's return code and its @error text are copied back
' into the caller's ByRef variables. For each procedure, three short overloads supply Nothing for
' the transaction, the connection string name or both, then forward to a full overload. The full
' overload picks the database, builds the command and its parameters, runs it either on its own or
' inside the caller's transaction, and then reads the output values. Calls share no state: each
' call creates its own Database and command, and reads the timeout and default connection name
' from ConfigManager.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
    
    '''<summary>
    '''Executes the pr_x_r_unPassIBTTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassIBTTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for both the transaction and the connection name, so the full overload
        ' runs on its own against the default configured database. return_value and [error] are
        ' forwarded ByRef, so the values the full overload assigns reach this caller's variables.
        Return pr_x_r_unPassIBTTransaction(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassIBTTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassIBTTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs outside any transaction. A Nothing or empty connectionStringName still falls back
        ' to the default name in the full overload.
        Return pr_x_r_unPassIBTTransaction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassIBTTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassIBTTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Uses the caller's transaction with the default connection name. The command then runs on
        ' that transaction's connection, and this method never closes that connection.
        Return pr_x_r_unPassIBTTransaction(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassIBTTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassIBTTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload that the other three call. It resolves a Database, binds @RETURN_VALUE,
        ' @error and @debug, executes the procedure, and then copies the return code and @error
        ' back into the ByRef arguments, but only when they are not DBNull. If execution throws,
        ' those ByRef arguments keep the values the caller passed in.
        Dim database As Database
        ' Both Nothing and an empty string select ConfigManager.ConnectionStringName. Any other
        ' value is handed to DatabaseFactory as given, so it must name a configured connection.
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Creating the factory and the command happens outside the Try, so a failure here
        ' propagates directly without reaching the Finally block.
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassIBTTransaction")
        ' A ReturnValue-direction parameter receives the procedure's RETURN code. ADO.NET does not
        ' send the attached value as input, so the incoming return_value matters only as what
        ' remains if the result comes back DBNull.
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        ' InputOutput means the caller's current [error] text is sent in and the procedure may
        ' overwrite it. AnsiString maps to a non-Unicode string type.
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size, because ADO.NET uses it to hold
        ' the returned text. Output longer than 4000 characters comes back cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        ' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL for
        ' @debug rather than false. For example, debug = Nothing sends NULL and debug = True sends
        ' 1.
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager on each call, and every full overload in this
            ' class sets it the same way, so one setting governs them all.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            ' With no transaction, ExecuteDataSet manages its own connection. With a transaction,
            ' the command runs on that transaction's connection, so its work commits or rolls back
            ' together with the caller's other commands.
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has filled every result
            ' set, because that is when ADO.NET makes them available. A DBNull result leaves the
            ' caller's variable as it was instead of setting it to Nothing.
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' The boxed Int32 is converted to Nullable(Of Integer). For example, a procedure
                ' that ends with RETURN 0 leaves return_value at 0.
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' The same rule applies to @error. If the procedure leaves it NULL, [error] keeps the
            ' text the caller sent in, so a variable reused across calls can still hold an earlier
            ' message.
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The Finally block still runs after this Return, before the caller receives the
            ' DataSet.
            Return retrunDataSet
        Catch ex As System.Exception
            ' Any failure, including a command timeout, is passed up to the caller. The ByRef
            ' outputs are never updated on this path.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. A supplied
            ' transaction owns its connection, and closing that connection here would end the
            ' transaction before the caller commits. AndAlso short-circuits, so State is read only
            ' when a connection object exists.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardClearingLotTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardClearingLotTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Same calling pattern as pr_x_r_unPassIBTTransaction: a run on its own against the
        ' default database, with the ByRef arguments receiving the outputs.
        Return pr_x_r_unPassInwardClearingLotTransaction(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardClearingLotTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardClearingLotTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs on its own against the named connection. An empty name behaves like Nothing and
        ' uses the default.
        Return pr_x_r_unPassInwardClearingLotTransaction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardClearingLotTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardClearingLotTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction on the default connection name. The caller remains
        ' responsible for committing or rolling back.
        Return pr_x_r_unPassInwardClearingLotTransaction(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardClearingLotTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardClearingLotTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for this procedure. The only values the caller sends are the @error text
        ' and the @debug flag, and the DataSet, return code and @error are what come back.
        Dim database As Database
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name is passed as the command text, so it must match the database object
        ' exactly.
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassInwardClearingLotTransaction")
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        ' Size is set after the call because this AddParameter overload takes no size. Without it,
        ' the provider has no length for the returned text.
        dbCommand.Parameters("@error").Size = 4000
        ' An unset debug becomes DBNull, so the procedure decides its own behaviour for a NULL
        ' flag.
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout applies to this single execution only. The command is not reused after
            ' this method returns.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                ' Joining the caller's transaction means the changes made by this call are undone
                ' if the caller rolls back.
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' These reads run only when execution succeeded. A thrown exception jumps straight to
            ' the Catch, so the caller's variables stay untouched.
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                ' The CType turns the Object result into a String. Output longer than the
                ' 4000-character Size has already been truncated at this point.
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retrunDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' This is the same ownership rule as the other full overloads: close only a connection
            ' that did not come from a supplied transaction.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardReturnTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardReturnTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with Nothing for the transaction and the connection name. The outputs flow back
        ' through the ByRef arguments.
        Return pr_x_r_unPassInwardReturnTransaction(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardReturnTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardReturnTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named connection with no transaction. The connection is closed in the full overload's
        ' Finally if it is still open.
        Return pr_x_r_unPassInwardReturnTransaction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardReturnTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardReturnTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Transaction overload. The command uses the transaction's connection, which is left open
        ' for the caller.
        Return pr_x_r_unPassInwardReturnTransaction(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassInwardReturnTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassInwardReturnTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A new Database is resolved on each call. Nothing is cached between calls, so a
        ' configuration change to the connection name takes effect on the next call.
        Dim database As Database
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Each call builds a fresh command and parameter set, so no values leak from one call to
        ' the next.
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassInwardReturnTransaction")
        ' The return value is added first, and each parameter is added only once per command.
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        ' The caller's [error] is the initial input value. After execution it may be replaced, or
        ' left as it was if the procedure returns NULL.
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' Because the timeout is set inside the Try, a failure here follows the same rethrow
            ' path as an execution error.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' If execution threw, control skips these reads, and the caller's return_value and
            ' [error] stay as passed in.
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The returned DataSet holds every result set the procedure produced, one table for
            ' each, and may have no tables if the procedure selects nothing.
            Return retrunDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Without a transaction the connection is checked again here, and closed only if it is
            ' still open, so a connection that is already closed is not touched.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassPigmyTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassPigmyTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone, default-connection form of pr_x_r_unPassPigmyTransaction. Its outputs flow
        ' back through the ByRef arguments.
        Return pr_x_r_unPassPigmyTransaction(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassPigmyTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassPigmyTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' An empty or Nothing connectionStringName falls back to the configured default in the
        ' full overload.
        Return pr_x_r_unPassPigmyTransaction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassPigmyTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassPigmyTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction with the default connection name.
        Return pr_x_r_unPassPigmyTransaction(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassPigmyTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassPigmyTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_x_r_unPassPigmyTransaction. It uses the same parameter set as the
        ' IBT variant: return code, @error in and out, and an optional @debug.
        Dim database As Database
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the procedure name differs from the neighbouring full overloads. The binding and
        ' execution steps below are the same.
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassPigmyTransaction")
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' debug.Value is read only after HasValue is checked. Reading Value on an empty
            ' Nullable would throw.
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Everything from the timeout onward is covered by the Finally, which cleans up the
        ' connection on both success and failure.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Worked example: a caller passes return_value = Nothing and [error] = "", the
            ' procedure returns 0 and leaves @error NULL. Afterwards return_value is 0 and [error]
            ' is still "".
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The DataSet is returned only after both outputs have been copied to the caller's
            ' variables.
            Return retrunDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' When a transaction was supplied, the Finally does nothing, so the caller can run
            ' further commands on the same open connection.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStandingInstructionSchedule stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStandingInstructionSchedule(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Adds p_orgelementid, which is sent as input only and never read back, so it is passed
        ' ByVal.
        Return pr_x_r_unPassStandingInstructionSchedule(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStandingInstructionSchedule stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStandingInstructionSchedule(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named-connection form with no transaction. p_orgelementid is forwarded unchanged,
        ' including an unset value.
        Return pr_x_r_unPassStandingInstructionSchedule(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStandingInstructionSchedule stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStandingInstructionSchedule(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Transaction form using the default connection name.
        Return pr_x_r_unPassStandingInstructionSchedule(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStandingInstructionSchedule stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStandingInstructionSchedule(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_x_r_unPassStandingInstructionSchedule. It differs from the
        ' parameterless variants only by the @p_OrgElementId input, which is added between
        ' @RETURN_VALUE and @error.
        Dim database As Database
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassStandingInstructionSchedule")
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        ' An unset Nullable is sent as SQL NULL. For example, p_orgelementid = 12 sends 12, while
        ' Nothing sends NULL, and the procedure decides what NULL means.
        If p_orgelementid.HasValue Then
            database.AddParameter(dbCommand, "@p_OrgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_orgelementid.Value)
        Else
            database.AddParameter(dbCommand, "@p_OrgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The AddParameter calls fix the order of the Parameters collection: return value, org
        ' element id, error, debug.
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        ' The Size is required here as well, because @error is an output parameter.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' Uses the same configured timeout as every other procedure in this class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                ' The transaction's connection is used as is; this method never opens or closes
                ' it.
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                ' If @error comes back NULL, [error] keeps whatever the caller sent in.
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retrunDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' No transaction means the connection belongs to this call, so it is closed if it is
            ' still open. A supplied transaction's connection is left to the caller.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStatusModAcc stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStatusModAcc(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone, default-database form of pr_x_r_unPassStatusModAcc. p_orgelementid is passed
        ' through as input.
        Return pr_x_r_unPassStatusModAcc(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStatusModAcc stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStatusModAcc(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named-connection form with no transaction.
        Return pr_x_r_unPassStatusModAcc(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStatusModAcc stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStatusModAcc(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Transaction form. The caller keeps control of committing or rolling back.
        Return pr_x_r_unPassStatusModAcc(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassStatusModAcc stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassStatusModAcc(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_x_r_unPassStatusModAcc. It uses the same parameter set and flow as
        ' pr_x_r_unPassStandingInstructionSchedule, differing only in the procedure name.
        Dim database As Database
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassStatusModAcc")
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        ' Same NULL handling as @debug: Nothing is sent as DBNull and never as 0.
        If p_orgelementid.HasValue Then
            database.AddParameter(dbCommand, "@p_OrgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_orgelementid.Value)
        Else
            database.AddParameter(dbCommand, "@p_OrgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' A procedure running longer than this timeout raises an exception, which reaches the
            ' caller through the Catch after the Finally has run.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                ' Inside a transaction, anything the procedure changes stays uncommitted until the
                ' caller commits.
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' The return code overwrites the caller's return_value only when the database
                ' actually supplied one.
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retrunDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Same cleanup rule as the other full overloads.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone, default-database form of pr_x_r_unPassTransaction, with outputs returned
        ' through ByRef.
        Return pr_x_r_unPassTransaction(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassTransaction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named-connection form. An empty name still means the default.
        Return pr_x_r_unPassTransaction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Transaction form using the default connection name.
        Return pr_x_r_unPassTransaction(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''Executes the pr_x_r_unPassTransaction stored procedure.
    '''</summary>
    Public Shared Function pr_x_r_unPassTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_x_r_unPassTransaction. It takes the same inputs as the IBT, inward
        ' clearing, inward return and pigmy variants: @error in and out and an optional @debug.
        Dim database As Database
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is built before the Try, so a failure to create it does not reach the
        ' connection cleanup in the Finally.
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_x_r_unPassTransaction")
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        database.AddParameter(dbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        ' Without this Size, the provider has no length for the returned @error text.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug.Value)
        Else
            database.AddParameter(dbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' Timeout is in seconds, taken from ConfigManager on each call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retrunDataSet As DataSet
            If transaction Is Nothing Then
                retrunDataSet = database.ExecuteDataSet(dbCommand)
            Else
                ' The command is enlisted in the caller's transaction, so this call's changes
                ' share its outcome.
                retrunDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' The return value is read after the DataSet is filled, when ADO.NET has set it.
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not(IsDBNull(database.GetParameterValue(dbCommand, "@error"))) Then
                ' If the procedure leaves @error NULL, the caller's earlier text survives
                ' unchanged.
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retrunDataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Closes only a connection this call was responsible for. A supplied transaction's
            ' connection stays open for the caller.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open))) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
End Class
