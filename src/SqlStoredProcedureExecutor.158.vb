' Each public function wraps one stored procedure of the same name and returns whatever result
' sets it produces as a DataSet. The function with the most parameters builds the command, turns
' each empty nullable argument into DBNull, runs it through Enterprise Library's ExecuteDataSet,
' and then copies the procedure's return value, and @error where there is one, back into the
' caller's ByRef arguments. The shorter overloads pass Nothing for the transaction, the connection
' name or both, and forward everything else unchanged. Without a transaction, the command runs on
' its own connection. With one, it runs on the caller's transaction and leaves that connection
' open.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Public Static Functions"

   'pr_p_LoanAnnexItemsDisplay
   Public Shared Function pr_p_LoanAnnexItemsDisplay(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' Only the transaction-plus-connection-name form is declared for this procedure, so callers
     ' must pass both. Nothing for the transaction runs the procedure on its own connection, and
     ' Nothing or "" for the name selects the configured default.
     Dim db As Database

     ' IsNullOrEmpty treats Nothing and "" the same way. For example, passing "" resolves to
     ' ConfigManager.ConnectionStringName, while "Reports" makes CreateDatabase look up a
     ' connection string entry with exactly that name.
     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     ' The text is the stored procedure name itself, with CommandType set to StoredProcedure. It
     ' must match the procedure's name in the database, or execution fails.
     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexItemsDisplay")

     ' A ReturnValue parameter sends nothing to the procedure, so the incoming return_value has no
     ' effect on the call. The ByRef argument is only written after execution.
     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     ' An empty Nullable is sent as an explicit DBNull, so the procedure receives SQL NULL for
     ' @LoanCaseId. The parameter is still supplied, just without a value.
     If loancaseid.HasValue Then
       db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
     Else
       db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       ' The timeout comes from shared configuration, so every procedure in this class waits the
       ' same number of seconds before the provider gives up.
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       ' With no transaction, Enterprise Library opens and closes a connection for this call. With
       ' one, the command runs on the transaction's connection, so the transaction must belong to
       ' the same database the chosen connection string points to.
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       ' Return and output values are only available after ExecuteDataSet has read all the result
       ' sets, which is why this step follows execution. A DBNull result leaves the caller's
       ' return_value as it was, so a caller that passed Nothing still holds Nothing.
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       ' This block runs after a success or an exception. It closes the connection only when this
       ' method opened it, and leaves a transaction's connection to whoever owns the transaction.
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexLinkDataInsertUpdate
   Public Shared Function pr_p_LoanAnnexLinkDataInsertUpdate(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), createdby As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
     ' This overload runs with no transaction and the default connection. Its ByRef arguments are
     ' passed straight through, so return_value and error written by the full overload reach this
     ' method's caller.
     Return pr_p_LoanAnnexLinkDataInsertUpdate(Nothing, return_value, loanannexid, createdby, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexLinkDataInsertUpdate(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), createdby As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
     ' The named connection is used without a transaction. A Nothing or "" name still falls back
     ' to the configured default.
     Return pr_p_LoanAnnexLinkDataInsertUpdate(Nothing, return_value, loanannexid, createdby, [error], debug, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexLinkDataInsertUpdate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), createdby As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
     ' The caller's transaction is used together with the default connection name.
     Return pr_p_LoanAnnexLinkDataInsertUpdate(transaction, return_value, loanannexid, createdby, [error], debug, Nothing)
   End Function


   Public Shared Function pr_p_LoanAnnexLinkDataInsertUpdate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), createdby As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
     ' The command carries @LoanAnnexId, @CreatedBy, an in-and-out @error message and an optional
     ' @debug flag. Empty nullables become SQL NULL, and @error and the return value are copied
     ' back after execution.
     Dim db As Database

     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexLinkDataInsertUpdate")

     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If loanannexid.HasValue Then
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
     Else
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If
     ' The same DBNull mapping as @LoanAnnexId: no value means SQL NULL rather than zero.
     If createdby.HasValue Then
       db.AddParameter(dbCommand, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
     Else
       db.AddParameter(dbCommand, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If
     ' @error is sent in both directions, so whatever text the caller holds goes in and the
     ' procedure may replace it. It is typed AnsiString, so it travels as a non-Unicode string.
     db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
     ' A variable-length output parameter needs an explicit Size to carry text back. Here at most
     ' 4000 characters of the procedure's message are returned.
     dbCommand.Parameters("@error").Size = 4000
     ' @debug follows the same rule: an empty Boolean? sends SQL NULL, not False.
     If debug.HasValue Then
       db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
     Else
       db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If
       ' The message is copied back only when the procedure left it non-NULL. For example, a
       ' caller passing "" gets "" back if @error ends as NULL, or the procedure's text if it set
       ' one.
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
         [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       ' The same ownership rule applies: only a connection opened for this call is closed here.
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexLinkDataUpdate
   Public Shared Function pr_p_LoanAnnexLinkDataUpdate(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     ' Both the transaction and the connection name are Nothing, so a call like
     ' pr_p_LoanAnnexLinkDataUpdate(rv, 5) runs against the default database with @LoanAnnexId =
     ' 5.
     Return pr_p_LoanAnnexLinkDataUpdate(Nothing, return_value, loanannexid, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexLinkDataUpdate(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' The connection is chosen by name, with no transaction.
     Return pr_p_LoanAnnexLinkDataUpdate(Nothing, return_value, loanannexid, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexLinkDataUpdate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     ' The call joins the caller's transaction on the default connection.
     Return pr_p_LoanAnnexLinkDataUpdate(transaction, return_value, loanannexid, Nothing)
   End Function


   Public Shared Function pr_p_LoanAnnexLinkDataUpdate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' Only @LoanAnnexId is sent besides the return value, and no @error or @debug parameter
     ' exists for this procedure, so the return value is the only status the caller gets back.
     Dim db As Database

     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexLinkDataUpdate")

     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If loanannexid.HasValue Then
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
     Else
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       ' Return values are read after the DataSet is filled, and a NULL leaves the caller's value
       ' untouched.
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexLinkSequence
   Public Shared Function pr_p_LoanAnnexLinkSequence(ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
     ' The call runs with no transaction on the default connection, and error is passed ByRef all
     ' the way down.
     Return pr_p_LoanAnnexLinkSequence(Nothing, return_value, loancaseid, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexLinkSequence(ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
     ' The named connection is used, with no transaction.
     Return pr_p_LoanAnnexLinkSequence(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexLinkSequence(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
     ' The caller's transaction is used, and the connection name stays Nothing so the default is
     ' used.
     Return pr_p_LoanAnnexLinkSequence(transaction, return_value, loancaseid, [error], debug, Nothing)
   End Function


   Public Shared Function pr_p_LoanAnnexLinkSequence(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
     ' The parameter set matches pr_p_LoanAnnexLinkDataInsertUpdate except that the key is
     ' @LoanCaseId and there is no @CreatedBy. The @error round-trip and the 4000-character limit
     ' work the same way.
     Dim db As Database

     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexLinkSequence")

     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If loancaseid.HasValue Then
       db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
     Else
       db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If
     ' The caller's error text is sent in, and the procedure can overwrite it on the way out.
     db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
     ' Without this Size, the output string could not be returned. Anything beyond 4000 characters
     ' is cut off.
     dbCommand.Parameters("@error").Size = 4000
     If debug.HasValue Then
       db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
     Else
       db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If
       ' @error is read only after execution. A NULL from the procedure keeps the caller's
       ' original string.
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False Then
         [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexNormalColumn
   Public Shared Function pr_p_LoanAnnexNormalColumn(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     ' The call runs with no transaction and the default connection, forwarding the ByRef
     ' return_value.
     Return pr_p_LoanAnnexNormalColumn(Nothing, return_value, loanannexid, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexNormalColumn(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' The named connection is used, with no transaction.
     Return pr_p_LoanAnnexNormalColumn(Nothing, return_value, loanannexid, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexNormalColumn(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     ' The caller's transaction is used on the default connection.
     Return pr_p_LoanAnnexNormalColumn(transaction, return_value, loanannexid, Nothing)
   End Function


   Public Shared Function pr_p_LoanAnnexNormalColumn(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' Only @LoanAnnexId is sent, with NULL when the argument is empty. The DataSet is returned
     ' exactly as the procedure produced it.
     Dim db As Database

     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexNormalColumn")

     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If loanannexid.HasValue Then
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
     Else
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       ' The shared configured timeout applies here too.
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexPeriodicColumn
   Public Shared Function pr_p_LoanAnnexPeriodicColumn(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     Return pr_p_LoanAnnexPeriodicColumn(Nothing, return_value, loanannexid, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexPeriodicColumn(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     Return pr_p_LoanAnnexPeriodicColumn(Nothing, return_value, loanannexid, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexPeriodicColumn(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     Return pr_p_LoanAnnexPeriodicColumn(transaction, return_value, loanannexid, Nothing)
   End Function


   Public Shared Function pr_p_LoanAnnexPeriodicColumn(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' The command shape is identical to pr_p_LoanAnnexNormalColumn, differing only in the
     ' procedure name, so the DataSet's table layout depends entirely on that procedure.
     Dim db As Database

     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexPeriodicColumn")

     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If loanannexid.HasValue Then
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
     Else
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       ' The configured timeout applies before execution.
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexPeriodicData
   Public Shared Function pr_p_LoanAnnexPeriodicData(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     Return pr_p_LoanAnnexPeriodicData(Nothing, return_value, loanannexid, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexPeriodicData(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     Return pr_p_LoanAnnexPeriodicData(Nothing, return_value, loanannexid, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexPeriodicData(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     Return pr_p_LoanAnnexPeriodicData(transaction, return_value, loanannexid, Nothing)
   End Function


   Public Shared Function pr_p_LoanAnnexPeriodicData(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' The same single-key pattern is used: @LoanAnnexId in, the return value out, and the result
     ' sets returned unchanged.
     Dim db As Database

     If String.IsNullOrEmpty(connectionStringName) Then
       db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
       db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If

     Dim dbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexPeriodicData")

     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If loanannexid.HasValue Then
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
     Else
       db.AddParameter(dbCommand, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
     End If


     Try
       ' Both the timeout and the execution sit inside the Try, so the Finally block still runs if
       ' either step throws.
       dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

       Dim ds As DataSet
       If transaction Is Nothing Then
         ds = db.ExecuteDataSet(dbCommand)
       Else
         ds = db.ExecuteDataSet(dbCommand, transaction)
       End If
       If Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False Then
         return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
       End If

       Return ds
     Catch ex As Exception
       Throw ex
     Finally
       If transaction Is Nothing Then
         If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
           dbCommand.Connection.Close()
         End If
       End If
     End Try
   End Function

   'pr_p_LoanAnnexPeriodicData1
   Public Shared Function pr_p_LoanAnnexPeriodicData1(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     ' Nothing is passed for both the transaction and the connection name, which selects the
     ' default connection without a transaction.
     Return pr_p_LoanAnnexPeriodicData1(Nothing, return_value, loanannexid, Nothing)
   End Function

   Public Shared Function pr_p_LoanAnnexPeriodicData1(ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32), connectionStringName As String) As System.Data.DataSet
     ' The named connection is used, and the transaction is Nothing.
     Return pr_p_LoanAnnexPeriodicData1(Nothing, return_value, loanannexid, connectionStringName)
   End Function

   Public Shared Function pr_p_LoanAnnexPeriodicData1(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), loanannexid As System.Nullable(Of Int32)) As System.Data.DataSet
     ' The caller's transaction is forwarded with a Nothing connection name, which resolves to
     ' ConfigManager.ConnectionStringName.
     Return pr_p_LoanAnnexPeriodicData1(transaction, return_value, loanannexid, Nothing)
   End Function

#End Region

End Class
