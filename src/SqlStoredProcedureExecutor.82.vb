' Wraps SQL Server stored procedures as shared functions that return each procedure's result sets
' as a DataSet and hand the return code and, where present, the @error text back through ByRef
' arguments. For the procedures with convenience overloads, the short forms only fill in Nothing
' for the transaction, the connection string name or both, then forward to the full overload.
' Every full overload follows the same sequence: resolve a Database, build a stored-procedure
' command, bind every argument by name, run ExecuteDataSet, then read the output parameters. When
' no transaction is passed, the method closes the command's connection itself; when one is passed,
' the connection is left to the caller.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

  ''' <summary>
  ''' Function pr_de_GetSecurityDeposit.
  ''' </summary>
  Public Overloads Shared Function pr_de_GetSecurityDeposit(transaction As DbTransaction, ByRef [return_value] As Int32?, accountheadid As Int32?, accountstatuscode As String, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    ' Both Nothing and an empty string fall back to ConfigManager.ConnectionStringName, so the two
    ' behave identically.
    Dim db As Database
    If [String].IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    ' The procedure name is the command text. Parameters are bound by name below, so each name
    ' must match the procedure's declared parameter names.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_de_GetSecurityDeposit")
    ' Because this parameter's direction is ReturnValue, the value passed in for return_value is
    ' not sent to the procedure. The parameter only receives a value after execution.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
    ' An argument with no value is bound explicitly as DBNull.Value rather than left off the
    ' command. The procedure therefore receives SQL NULL and not its own default for that
    ' parameter.
    If accountheadid IsNot Nothing Then
      db.AddParameter(dbCommand, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid)
    Else
      db.AddParameter(dbCommand, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If accountstatuscode IsNot Nothing Then
      db.AddParameter(dbCommand, "@AccountStatusCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, accountstatuscode)
    Else
      db.AddParameter(dbCommand, "@AccountStatusCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' AddParameter takes no length here, so the size is set afterwards by looking the parameter up
    ' by name. It declares a 1000-character varchar-style parameter for the status code.
    dbCommand.Parameters("@AccountStatusCode").Size = 1000
    ' @error is InputOutput, so the caller's current error string is sent in and whatever the
    ' procedure writes comes back. A variable-length output parameter needs an explicit size,
    ' hence the 4000 on the next line.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    ' The debug flag follows the same rule as the other inputs: a Nothing value becomes SQL NULL.
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Only execution and the reading of outputs sit inside the Try. The parameter binding above
    ' runs before it, so a failure there skips the Finally cleanup.
    Try
      ' The timeout comes from configuration on every call rather than from the Database default.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim resultSet As DataSet
      ' With no transaction, ExecuteDataSet manages its own connection. With one, the command runs
      ' on the transaction's connection and takes part in that unit of work.
      If transaction Is Nothing Then
        resultSet = db.ExecuteDataSet(dbCommand)
      Else
        resultSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Outputs are read only after ExecuteDataSet has consumed all results, because return and
      ' output values are available only then. If the value is DBNull, the caller's return_value
      ' keeps whatever it held before the call.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        ' DirectCast unboxes the boxed Int32 straight into Int32?. For example, a procedure that
        ' ends with RETURN 0 leaves return_value = 0.
        [return_value] = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
      End If
      ' As with the return code, a NULL @error leaves the caller's error variable unchanged rather
      ' than setting it to Nothing.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return resultSet
    Catch ex As Exception
      ' The exception goes back to the caller unchanged in type, and the Finally block still runs
      ' before it propagates.
      Throw (ex)
    Finally
      ' The method closes the connection only when it opened it itself, that is, when no
      ' transaction was given. A transaction's connection must stay open so the caller can run
      ' more commands and then commit or roll back.
      If transaction Is Nothing Then
        ' Checking for a present and open connection avoids calling Close on a command with no
        ' connection or on one already closed.
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Shortest form: no transaction and the configured default connection string, since Nothing
  ''' resolves to ConfigManager.ConnectionStringName in the full overload.
  ''' </summary>
  Public Shared Function pr_de_GetTransferToAccount(ByRef [return_value] As Int32?, accounttypecode As Int32?, successflag As String, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_de_GetTransferToAccount(Nothing, [return_value], accounttypecode, successflag, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Uses a named connection string but no transaction, so the full overload closes its own
  ''' connection afterwards.
  ''' </summary>
  Public Shared Function pr_de_GetTransferToAccount(ByRef [return_value] As Int32?, accounttypecode As Int32?, successflag As String, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    Return pr_de_GetTransferToAccount(Nothing, [return_value], accounttypecode, successflag, [error], debug, connectionStringName)
  End Function
  ''' <summary>
  ''' Runs inside the caller's transaction with the default connection string name. The Database is
  ''' still resolved from configuration, but execution uses the transaction's connection.
  ''' </summary>
  Public Shared Function pr_de_GetTransferToAccount(transaction As DbTransaction, ByRef [return_value] As Int32?, accounttypecode As Int32?, successflag As String, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_de_GetTransferToAccount(transaction, [return_value], accounttypecode, successflag, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Function pr_de_GetTransferToAccount.
  ''' </summary>
  Public Shared Function pr_de_GetTransferToAccount(transaction As DbTransaction, ByRef [return_value] As Int32?, accounttypecode As Int32?, successflag As String, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    ' Connection string resolution is the same as in the other full overloads: Nothing or ""
    ' selects the configured default.
    Dim db As Database
    If [String].IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    ' This full overload binds, in order: the return value, @AccountTypeCode, @SuccessFlag, @error
    ' and @debug.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_de_GetTransferToAccount")
    ' The incoming return_value is ignored by the procedure; it is only written back after
    ' execution.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
    ' A missing account type code is sent as SQL NULL instead of being omitted.
    If accounttypecode IsNot Nothing Then
      db.AddParameter(dbCommand, "@AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accounttypecode)
    Else
      db.AddParameter(dbCommand, "@AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If successflag IsNot Nothing Then
      db.AddParameter(dbCommand, "@SuccessFlag", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, successflag)
    Else
      db.AddParameter(dbCommand, "@SuccessFlag", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' @SuccessFlag is declared with a length of 50 characters.
    dbCommand.Parameters("@SuccessFlag").Size = 50
    ' The caller's error string travels in and the procedure's text travels back out, bounded by
    ' the 4000 size set next.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim resultSet As DataSet
      ' The transaction decides where the command runs: on a fresh connection when it is Nothing,
      ' otherwise on the transaction's connection.
      If transaction Is Nothing Then
        resultSet = db.ExecuteDataSet(dbCommand)
      Else
        resultSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' A DBNull return value leaves the caller's variable untouched.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        [return_value] = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
      End If
      ' The returned error text replaces the caller's string only when the procedure produced a
      ' non-NULL value.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return resultSet
    Catch ex As Exception
      Throw (ex)
    Finally
      ' Cleanup again depends only on whether a transaction was supplied, not on whether execution
      ' succeeded.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Default connection and no transaction; forwards with Nothing for both.
  ''' </summary>
  Public Shared Function pr_g_AcHeadWOCshInHand(ByRef [return_value] As Int32?, p_accountheadcode As String, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_g_AcHeadWOCshInHand(Nothing, [return_value], p_accountheadcode, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Named connection without a transaction.
  ''' </summary>
  Public Shared Function pr_g_AcHeadWOCshInHand(ByRef [return_value] As Int32?, p_accountheadcode As String, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    Return pr_g_AcHeadWOCshInHand(Nothing, [return_value], p_accountheadcode, [error], debug, connectionStringName)
  End Function
  ''' <summary>
  ''' Caller's transaction with the default connection string name.
  ''' </summary>
  Public Shared Function pr_g_AcHeadWOCshInHand(transaction As DbTransaction, ByRef [return_value] As Int32?, p_accountheadcode As String, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_g_AcHeadWOCshInHand(transaction, [return_value], p_accountheadcode, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Function pr_g_AcHeadWOCshInHand.
  ''' </summary>
  Public Shared Function pr_g_AcHeadWOCshInHand(transaction As DbTransaction, ByRef [return_value] As Int32?, p_accountheadcode As String, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    ' Nothing or "" selects ConfigManager.ConnectionStringName.
    Dim db As Database
    If [String].IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_AcHeadWOCshInHand")
    ' The return-code parameter is output only, so the incoming value is not used.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
    ' The account head code is bound under the name @p_accountHeadcode, which must match the
    ' procedure's parameter name exactly as written here.
    If p_accountheadcode IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_accountHeadcode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadcode)
    Else
      db.AddParameter(dbCommand, "@p_accountHeadcode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The code is declared with a 15-character size.
    dbCommand.Parameters("@p_accountHeadcode").Size = 15
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim resultSet As DataSet
      If transaction Is Nothing Then
        ' Outside a transaction, ExecuteDataSet handles its own connection.
        resultSet = db.ExecuteDataSet(dbCommand)
      Else
        resultSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Outputs are read after execution; NULL values leave the ByRef arguments as they were.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        [return_value] = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return resultSet
    Catch ex As Exception
      Throw (ex)
    Finally
      ' The connection is closed only when this method owns it.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Short form: no transaction and the default connection string.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadOpeningBalanceSave(ByRef [return_value] As Int32?, p_orgelementid As Int32?, p_accountheadbalancexml As String, p_enteredby As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_g_AccountHeadOpeningBalanceSave(Nothing, [return_value], p_orgelementid, p_accountheadbalancexml, p_enteredby, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Named connection string, no transaction.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadOpeningBalanceSave(ByRef [return_value] As Int32?, p_orgelementid As Int32?, p_accountheadbalancexml As String, p_enteredby As Int32?, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    Return pr_g_AccountHeadOpeningBalanceSave(Nothing, [return_value], p_orgelementid, p_accountheadbalancexml, p_enteredby, [error], debug, connectionStringName)
  End Function
  ''' <summary>
  ''' Caller's transaction with the default connection string.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadOpeningBalanceSave(transaction As DbTransaction, ByRef [return_value] As Int32?, p_orgelementid As Int32?, p_accountheadbalancexml As String, p_enteredby As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_g_AccountHeadOpeningBalanceSave(transaction, [return_value], p_orgelementid, p_accountheadbalancexml, p_enteredby, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Function pr_g_AccountHeadOpeningBalanceSave.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadOpeningBalanceSave(transaction As DbTransaction, ByRef [return_value] As Int32?, p_orgelementid As Int32?, p_accountheadbalancexml As String, p_enteredby As Int32?, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    ' Database selection follows the same empty-or-Nothing fallback to the configured name.
    Dim db As Database
    If [String].IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_AccountHeadOpeningBalanceSave")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
    ' Each nullable input is sent as SQL NULL when it has no value, so the procedure sees NULL for
    ' an absent org element or entered-by id.
    If p_orgelementid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_accountheadbalancexml IsNot Nothing Then
      ' The opening balances travel as one XML document in a single AnsiString parameter rather
      ' than as separate rows.
      db.AddParameter(dbCommand, "@p_accountHeadBalanceXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadbalancexml)
    Else
      db.AddParameter(dbCommand, "@p_accountHeadBalanceXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The XML parameter is declared with a size of 8000 characters, so the whole balance document
    ' has to fit in that declared length.
    dbCommand.Parameters("@p_accountHeadBalanceXml").Size = 8000
    If p_enteredby IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
      db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' @error is InputOutput with a 4000-character size, matching the other procedures.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim resultSet As DataSet
      ' The transaction chooses the connection, just as in the other full overloads.
      If transaction Is Nothing Then
        resultSet = db.ExecuteDataSet(dbCommand)
      Else
        resultSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Return code and error text are copied back only when non-NULL.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        [return_value] = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return resultSet
    Catch ex As Exception
      Throw (ex)
    Finally
      ' Only a connection the method opened itself is closed here.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Short form: no transaction and the default connection string; all status fields are forwarded
  ''' unchanged.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadStatusHistoryModified(ByRef [return_value] As Int32?, p_accountheadid As Int32?, p_isactive As Boolean?, p_statuschangedate As DateTime?,
   p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_g_AccountHeadStatusHistoryModified(Nothing, [return_value], p_accountheadid, p_isactive, p_statuschangedate, p_orgelementid, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Named connection without a transaction.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadStatusHistoryModified(ByRef [return_value] As Int32?, p_accountheadid As Int32?, p_isactive As Boolean?, p_statuschangedate As DateTime?,
   p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    Return pr_g_AccountHeadStatusHistoryModified(Nothing, [return_value], p_accountheadid, p_isactive, p_statuschangedate, p_orgelementid, [error], debug, connectionStringName)
  End Function
  ''' <summary>
  ''' Caller's transaction with the default connection string name.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadStatusHistoryModified(transaction As DbTransaction, ByRef [return_value] As Int32?, p_accountheadid As Int32?, p_isactive As Boolean?, p_statuschangedate As DateTime?,
   p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_g_AccountHeadStatusHistoryModified(transaction, [return_value], p_accountheadid, p_isactive, p_statuschangedate, p_orgelementid, [error], debug, Nothing)
  End Function
  ''' <summary>
  ''' Function pr_g_AccountHeadStatusHistoryModified.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadStatusHistoryModified(transaction As DbTransaction, ByRef [return_value] As Int32?, p_accountheadid As Int32?, p_isactive As Boolean?,
   p_statuschangedate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet
    ' Nothing or "" for the connection string name selects the configured default.
    Dim db As Database
    If [String].IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_AccountHeadStatusHistoryModified")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
    ' An absent account head id, active flag, status change date or org element id is each bound
    ' as SQL NULL.
    If p_accountheadid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' A Boolean? with no value is sent as NULL, distinct from False.
    If p_isactive IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_isActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isactive)
    Else
      db.AddParameter(dbCommand, "@p_isActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_statuschangedate IsNot Nothing Then
      ' The status change date is sent with DbType.DateTime.
      db.AddParameter(dbCommand, "@p_statusChangeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_statuschangedate)
    Else
      db.AddParameter(dbCommand, "@p_statusChangeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_orgelementid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' @error is bound InputOutput with a 4000-character size, as in the other wrappers.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim resultSet As DataSet
      ' The command runs on its own connection or on the transaction's connection.
      If transaction Is Nothing Then
        resultSet = db.ExecuteDataSet(dbCommand)
      Else
        resultSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' A NULL return code leaves the caller's value unchanged.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        [return_value] = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return resultSet
    Catch ex As Exception
      Throw (ex)
    Finally
      ' The connection is closed only when no transaction was supplied.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' This procedure takes only a root id. Its overloads carry no error or debug arguments, so only
  ''' return_value comes back through ByRef.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadTree(ByRef [return_value] As Int32?, root As Int32?) As DataSet
    Return pr_g_AccountHeadTree(Nothing, [return_value], root, Nothing)
  End Function
  ''' <summary>
  ''' Named connection without a transaction.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadTree(ByRef [return_value] As Int32?, root As Int32?, ByVal connectionStringName As String) As DataSet
    Return pr_g_AccountHeadTree(Nothing, [return_value], root, connectionStringName)
  End Function
  ''' <summary>
  ''' Caller's transaction with the default connection string name.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadTree(transaction As DbTransaction, ByRef [return_value] As Int32?, root As Int32?) As DataSet
    Return pr_g_AccountHeadTree(transaction, [return_value], root, Nothing)
  End Function
  ''' <summary>
  ''' Function pr_g_AccountHeadTree.
  ''' </summary>
  Public Shared Function pr_g_AccountHeadTree(transaction As DbTransaction, ByRef [return_value] As Int32?, root As Int32?, ByVal connectionStringName As String) As DataSet
    ' The same fallback to ConfigManager.ConnectionStringName applies when the name is Nothing or
    ' "".
    Dim db As Database
    If [String].IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_AccountHeadTree")
    ' The return code is the only non-input parameter on this command; there is no @error or
    ' @debug.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
    ' A root of Nothing is sent as SQL NULL rather than being omitted.
    If root IsNot Nothing Then
      db.AddParameter(dbCommand, "@Root", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, root)
    Else
      db.AddParameter(dbCommand, "@Root", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
      ' The configured command timeout applies here too.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim resultSet As DataSet
      If transaction Is Nothing Then
        resultSet = db.ExecuteDataSet(dbCommand)
      Else
        resultSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Only the return code is read back; a NULL leaves return_value as the caller set it.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        [return_value] = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
      End If
      Return resultSet
    Catch ex As Exception
      ' The exception propagates to the caller after the Finally block runs.
      Throw (ex)
    Finally
      ' Without a transaction the method closes the connection it used; a caller's transaction
      ' connection is left open.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function
End Class
