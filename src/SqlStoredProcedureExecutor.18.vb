' Wraps a set of SQL Server stored procedures as shared functions, each pairing a Database object
' from the Enterprise Library factory with a stored-procedure command built from its arguments.
' Every full overload follows the same sequence: choose the database, add parameters in
' declaration order, run the command into a DataSet, copy the return value and the @error output
' back into the caller's ByRef variables, and close the connection only when no transaction was
' supplied. The shorter overloads fill in Nothing for the transaction and/or connection string
' name and forward to the full one. Because of that, the ByRef return_value and error reach the
' caller whichever overload is used.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

  Public Shared Function pr_x_MiscChargesPosting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_miscchargesid As Nullable(Of Int32), ByVal p_contraaccountheadid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_iscloseinsufficientbalanceaccounts As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    ' An empty or Nothing connectionStringName falls back to the name configured in ConfigManager.
    ' Passing "" therefore behaves the same as using the overloads that omit the name.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' The procedure name is sent as given, so it must match the name in the database exactly.
    Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_MiscChargesPosting")

    ' Declared as ReturnValue, so the value passed in here is not what the procedure receives. The
    ' server fills this slot with the procedure's RETURN status, and it is read back after
    ' execution.
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Each Nullable argument follows the same rule. If it has a value, that value is sent;
    ' otherwise DBNull.Value is sent, which the procedure sees as SQL NULL. For example,
    ' p_miscchargesid = Nothing makes @p_MiscChargesId NULL rather than 0.
    If p_miscchargesid.HasValue Then
      db.AddParameter(command, "@p_MiscChargesId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_miscchargesid)
    Else
      db.AddParameter(command, "@p_MiscChargesId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_contraaccountheadid.HasValue Then
      db.AddParameter(command, "@p_ContraAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_contraaccountheadid)
    Else
      db.AddParameter(command, "@p_ContraAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_orgelementid.HasValue Then
      ' This method spells the parameter @p_orgElementId, while the other procedures here use
      ' @p_OrgElementId. Keep each name matched to the parameter its own procedure declares.
      db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_userid.HasValue Then
      db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
    Else
      db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' A Boolean is sent as DbType.Boolean, which maps to bit on SQL Server. Nothing becomes NULL,
    ' not False.
    If p_iscloseinsufficientbalanceaccounts.HasValue Then
      db.AddParameter(command, "@p_IsCloseInsufficientBalanceAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_iscloseinsufficientbalanceaccounts)
    Else
      db.AddParameter(command, "@p_IsCloseInsufficientBalanceAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' @error is InputOutput, so the caller's current string is sent in and may be replaced by the
    ' procedure's output. AnsiString maps to varchar.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Variable-length output parameters need an explicit size for the provider to allocate room
    ' for the returned text. Here up to 4000 characters can come back.
    command.Parameters("@error").Size = 4000
    ' This method names the flag @debug in lower case, while the methods below use @Debug.
    If debug.HasValue Then
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' The timeout comes from configuration for every call and replaces the provider default on
      ' this command.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      ' Without a transaction, ExecuteDataSet opens and uses its own connection. With one, the
      ' command runs on the transaction's connection so it commits or rolls back with the caller's
      ' other work.
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If
      ' Output values are read only after ExecuteDataSet returns, because they are available once
      ' the results have been consumed. A DBNull check guards the assignment, so a NULL status
      ' leaves return_value unchanged.
      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(command, "@RETURN_VALUE")
      End If

      ' If the procedure leaves @error NULL, the caller's error string keeps the value it had
      ' before the call.
      If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = db.GetParameterValue(command, "@error")
      End If

      Return result

    Catch ex As Exception
      ' Any failure during execution or output reading propagates to the caller, and the Finally
      ' block below still runs first.
      Throw ex
    Finally
      ' The connection is closed only when this method owns it. With a caller transaction the
      ' connection belongs to that transaction, and closing it would break the caller's remaining
      ' work. The null and Open checks skip the close when the command holds no open connection.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

  ''' <summary>
  ''' Uses no transaction and the configured connection string name, forwarding to the full
  ''' overload. ByRef return_value and error are passed through, so the caller still receives the
  ''' outputs.
  ''' </summary>
  Public Shared Function Pr_x_NHFColPassing(ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_isnestedcalling As Nullable(Of Boolean), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_NHFColPassing(Nothing, return_value, p_nhfcollectionid, p_passedby, p_isnestedcalling, p_orgelementid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Uses a named connection string without a transaction. A Nothing or empty name still falls back
  ''' to the configured default inside the full overload.
  ''' </summary>
  Public Shared Function Pr_x_NHFColPassing(ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_isnestedcalling As Nullable(Of Boolean), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return Pr_x_NHFColPassing(Nothing, return_value, p_nhfcollectionid, p_passedby, p_isnestedcalling, p_orgelementid, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Enlists in the caller's transaction and uses the configured connection string name. The caller
  ''' must keep the transaction open and commit or roll it back after this returns.
  ''' </summary>
  Public Shared Function Pr_x_NHFColPassing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_isnestedcalling As Nullable(Of Boolean), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_NHFColPassing(transaction, return_value, p_nhfcollectionid, p_passedby, p_isnestedcalling, p_orgelementid, [error], debug, Nothing)
  End Function

  Public Shared Function Pr_x_NHFColPassing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_nhfcollectionid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_isnestedcalling As Nullable(Of Boolean), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' The procedure name starts with an upper-case P here, and it is sent exactly as written.
    Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_NHFColPassing")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_nhfcollectionid.HasValue Then
      db.AddParameter(command, "@p_NHFCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_nhfcollectionid)
    Else
      db.AddParameter(command, "@p_NHFCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_passedby.HasValue Then
      db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
    Else
      db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' When p_isnestedcalling is Nothing, the flag is sent as NULL rather than False. Any
    ' defaulting is then up to the procedure.
    If p_isnestedcalling.HasValue Then
      db.AddParameter(command, "@p_isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isnestedcalling)
    Else
      db.AddParameter(command, "@p_isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_orgelementid.HasValue Then
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' As above, @error is both sent and returned, with room for 4000 characters.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If debug.HasValue Then
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      ' Choosing the ExecuteDataSet overload by transaction is what decides connection ownership
      ' for the Finally block below.
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      ' Conversion of the returned object into Nullable(Of Int32) happens at run time. A
      ' non-integer status would fail here and propagate as an exception.
      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = db.GetParameterValue(command, "@error")
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      ' This follows the same ownership rule as the other methods: close only when this call
      ' opened its own connection.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Uses no transaction and the configured connection string name. It forwards to the full
  ''' Pr_x_PassBackDatedEntries overload, and the outputs flow back through the ByRef arguments.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedEntries(ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_PassBackDatedEntries(Nothing, return_value, p_transactiondate, p_orgelementid, p_passedby, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Uses a named connection string without a transaction, forwarding to the full overload.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedEntries(ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return Pr_x_PassBackDatedEntries(Nothing, return_value, p_transactiondate, p_orgelementid, p_passedby, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction and uses the configured connection string name.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_PassBackDatedEntries(transaction, return_value, p_transactiondate, p_orgelementid, p_passedby, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Runs Pr_x_PassBackDatedEntries, the only procedure in this group keyed by a date instead of an
  ''' entry identifier. The execute, read-back and close steps match the other procedures.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_PassBackDatedEntries")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A DateTime is sent with DbType.DateTime, so its value must fall within the server's datetime
    ' range. A Nothing date becomes NULL.
    If p_transactiondate.HasValue Then
      db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
    Else
      db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_orgelementid.HasValue Then
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_passedby.HasValue Then
      db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
    Else
      db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The caller's error text goes in and the procedure's text, up to 4000 characters, comes out.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If debug.HasValue Then
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      ' The RETURN status is copied back only when it is not DBNull.
      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = db.GetParameterValue(command, "@error")
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is left open when a transaction was supplied, because the caller still owns
      ' it.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Uses no transaction and the configured connection string name. It forwards to the full
  ''' Pr_x_PassBackDatedTransferEntry overload, with the ByRef outputs passed through.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedTransferEntry(ByRef return_value As Nullable(Of Int32), ByVal p_backdatedentrytransferid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_PassBackDatedTransferEntry(Nothing, return_value, p_backdatedentrytransferid, p_passedby, p_orgelementid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Uses a named connection string without a transaction. An empty name behaves like Nothing and
  ''' selects the configured default.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedTransferEntry(ByRef return_value As Nullable(Of Int32), ByVal p_backdatedentrytransferid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return Pr_x_PassBackDatedTransferEntry(Nothing, return_value, p_backdatedentrytransferid, p_passedby, p_orgelementid, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction and uses the configured connection string name.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedTransferEntry(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_backdatedentrytransferid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_PassBackDatedTransferEntry(transaction, return_value, p_backdatedentrytransferid, p_passedby, p_orgelementid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Runs Pr_x_PassBackDatedTransferEntry for a single transfer identifier, using the same
  ''' parameter, execution and cleanup sequence as the other procedures.
  ''' </summary>
  Public Shared Function Pr_x_PassBackDatedTransferEntry(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_backdatedentrytransferid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_PassBackDatedTransferEntry")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A missing transfer identifier is sent as NULL rather than being rejected here. Any
    ' validation happens in the procedure.
    If p_backdatedentrytransferid.HasValue Then
      db.AddParameter(command, "@p_BackdatedEntryTransferId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_backdatedentrytransferid)
    Else
      db.AddParameter(command, "@p_BackdatedEntryTransferId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_passedby.HasValue Then
      db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
    Else
      db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_orgelementid.HasValue Then
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Size is set right after the parameter is added, because the lookup by name needs the
    ' parameter to exist.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If debug.HasValue Then
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      ' The status and the error text are read independently, so one can update while the other
      ' stays unchanged.
      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = db.GetParameterValue(command, "@error")
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      ' The close is skipped when a transaction was passed or when no open connection is attached
      ' to the command.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Uses no transaction and the configured connection string name for Pr_x_PassChequeBook. It
  ''' forwards with Nothing for both, and return_value and error come back through the ByRef
  ''' arguments.
  ''' </summary>
  Public Shared Function Pr_x_PassChequeBook(ByRef return_value As Nullable(Of Int32), ByVal p_chequebookid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_passedon As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_PassChequeBook(Nothing, return_value, p_chequebookid, p_orgelementid, p_passedby, p_passedon, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Uses a named connection string without a transaction, forwarding to the overload that takes
  ''' both a transaction and a connection string name. p_passedon is passed along as a Nullable
  ''' DateTime.
  ''' </summary>
  Public Shared Function Pr_x_PassChequeBook(ByRef return_value As Nullable(Of Int32), ByVal p_chequebookid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_passedon As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return Pr_x_PassChequeBook(Nothing, return_value, p_chequebookid, p_orgelementid, p_passedby, p_passedon, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction with the configured connection string name. It forwards
  ''' Nothing as the name, so the connection choice falls to ConfigManager while execution joins the
  ''' supplied transaction.
  ''' </summary>
  Public Shared Function Pr_x_PassChequeBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_chequebookid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_passedon As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    Return Pr_x_PassChequeBook(transaction, return_value, p_chequebookid, p_orgelementid, p_passedby, p_passedon, [error], debug, Nothing)
  End Function

End Class
