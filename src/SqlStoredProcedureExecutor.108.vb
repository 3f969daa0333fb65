' Runs a set of read-only stored procedures and returns each one's result sets as a DataSet. Most
' procedures get short overloads that fill in Nothing for the transaction and/or the connection
' name and forward to one full overload. The full overload picks a Database, builds a
' stored-procedure command, binds a return slot, the filters, @error and the debug flag, then
' executes it. After execution it copies the return status and @error back through the ByRef
' arguments, and it closes the connection unless the caller supplied a transaction. No state is
' kept between calls; only the configured connection name and timeout are read each time.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

  ''' <summary>
  ''' This is the only form shown for this procedure, so callers pass the transaction and connection
  ''' name explicitly, using Nothing to get the defaults. Every result set the procedure emits
  ''' becomes a table in the returned DataSet. return_value and [error] are overwritten only when
  ''' the procedure hands back non-NULL values.
  ''' </summary>
  Public Shared Function pr_l_getInventoryStockSummary( _
          ByVal transaction As DbTransaction, _
          ByRef return_value As Nullable(Of Integer), _
          ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet


    Dim db As Database
    ' IsNullOrEmpty treats Nothing and "" the same way, so either one falls back to
    ' ConfigManager.ConnectionStringName. A name that is not configured makes CreateDatabase throw
    ' before any command exists.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' GetStoredProcCommand sets the command type to stored procedure, so the parameters below are
    ' bound by name and not spliced into SQL text.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getInventoryStockSummary")


    ' A ReturnValue-direction parameter receives the procedure's integer RETURN status. Whatever
    ' the caller passes in return_value is not sent to the server.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' InputOutput sends the caller's current [error] text in and lets the procedure replace it.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Variable-length output parameters need an explicit size so the provider can reserve room for
    ' the returned text. Messages longer than 4000 characters come back cut. The size is set
    ' afterwards because this AddParameter overload takes no size argument.
    dbCommand.Parameters.Item("@error").Size = 4000

    ' A Nullable with no value is mapped to DBNull so the procedure receives SQL NULL. For
    ' example, debug = True sends 1, False sends 0 and Nothing sends NULL.
    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      ' CommandTimeout is in seconds and comes from configuration, so every procedure in this
      ' class shares the same limit.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      ' With no transaction, the library opens a connection for this one call. With a transaction,
      ' the command runs on that transaction's connection and sees its uncommitted work.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' Output parameter values exist only after execution finishes, which is why they are read
      ' here. The DBNull check leaves the caller's variable untouched instead of casting NULL.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      ' For example, if the caller passes [error] = "" and the procedure leaves @error NULL, the
      ' caller still holds "". If the procedure sets "bad input", the caller receives that text.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      ' Any failure goes to the caller. In that case the copy-back steps above were skipped, so
      ' return_value and [error] keep the values the caller passed in.
      Throw ex

    Finally
      ' The connection is closed only when this call owns it, meaning no transaction was given. A
      ' caller's transaction connection must stay open so more commands can join it before commit
      ' or rollback. The Nothing test covers a command that never got a connection.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This is the shortest form: no transaction and the configured default connection. The category
  ''' filter is passed straight through.
  ''' </summary>
  Public Shared Function pr_l_getInventoryStockSummaryDetails( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getInventoryStockSummaryDetails(Nothing, return_value, p_categoryid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Use this form to target a named connection string without a transaction. Nothing or "" for the
  ''' name still selects the default.
  ''' </summary>
  Public Shared Function pr_l_getInventoryStockSummaryDetails( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet
    Return pr_l_getInventoryStockSummaryDetails(Nothing, return_value, p_categoryid, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Use this form to run inside an existing transaction on the default connection. The caller
  ''' keeps ownership and must commit or roll back.
  ''' </summary>
  Public Shared Function pr_l_getInventoryStockSummaryDetails( _
     ByVal transaction As DbTransaction, _
     ByRef return_value As Nullable(Of Integer), _
           ByVal p_categoryid As Nullable(Of Integer), _
            ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getInventoryStockSummaryDetails(transaction, return_value, p_categoryid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_l_getInventoryStockSummaryDetails( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet


    Dim db As Database
    ' The same fallback applies here: Nothing or "" selects the configured default connection
    ' string.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' The procedure name is fixed text, so renaming the procedure on the server breaks this call
    ' at run time, not at compile time.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getInventoryStockSummaryDetails")


    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Passing Nothing sends NULL for the category instead of a number. For example, p_categoryid =
    ' 7 binds 7, while Nothing binds DBNull.
    If Not p_categoryid Is Nothing Then
      db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
    Else
      db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' This is the same 4000-character buffer used for @error everywhere in this class. The
    ' procedure's message must fit within it.
    dbCommand.Parameters.Item("@error").Size = 4000

    ' The debug flag is optional; without a value the procedure gets NULL.
    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      ' The transaction choice decides connection ownership, which the Finally block depends on.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' Return status and error text are copied back only when non-NULL, as in the other full
      ' overloads.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      ' Errors surface to the caller unchanged in type, and the ByRef outputs are not refreshed.
      Throw ex

    Finally
      ' This is the same ownership rule: close only the connection this call opened itself.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This shortest form takes no filter at all, only the error buffer and debug flag, and uses the
  ''' default connection without a transaction.
  ''' </summary>
  Public Shared Function pr_l_getItemCategoryList( _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemCategoryList(Nothing, return_value, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' This form runs against the named connection string, or the default when the name is Nothing or
  ''' "".
  ''' </summary>
  Public Shared Function pr_l_getItemCategoryList( _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet
    Return pr_l_getItemCategoryList(Nothing, return_value, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' This form joins the caller's transaction on the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemCategoryList( _
     ByVal transaction As DbTransaction, _
     ByRef return_value As Nullable(Of Integer), _
            ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemCategoryList(transaction, return_value, [error], debug, Nothing)
  End Function

  Public Shared Function pr_l_getItemCategoryList( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet


    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemCategoryList")


    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters.Item("@error").Size = 4000

    ' This procedure's flag is bound as "@debug" in lower case, while some others use "@Debug".
    ' Keep each procedure's own spelling when editing these bindings.
    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      ' Without a transaction the library manages the connection. With one, the caller's
      ' connection is used and left open.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' As before, NULL outputs leave the caller's values unchanged.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      Throw ex

    Finally
      ' This call closes the connection only when it opened it, that is, when no transaction was
      ' supplied.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This shortest form filters employees by one organisation element id, using no transaction and
  ''' the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemEmployeeList( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_orgelementid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemEmployeeList(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' This form runs with a named connection string and no transaction.
  ''' </summary>
  Public Shared Function pr_l_getItemEmployeeList( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_orgelementid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet
    Return pr_l_getItemEmployeeList(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' This form runs inside the caller's transaction on the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemEmployeeList( _
     ByVal transaction As DbTransaction, _
     ByRef return_value As Nullable(Of Integer), _
           ByVal p_orgelementid As Nullable(Of Integer), _
            ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemEmployeeList(transaction, return_value, p_orgelementid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_l_getItemEmployeeList( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_orgelementid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet


    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemEmployeeList")


    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' For example, p_orgelementid = 12 sends 12, while Nothing sends NULL to the procedure.
    If Not p_orgelementid Is Nothing Then
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The error text travels both ways, so a message left over from a previous call is sent in
    ' again unless the caller clears it.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters.Item("@error").Size = 4000

    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      ' The configured timeout applies to this single execution.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' The return status is copied back only when the server supplied one.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      ' On failure the exception propagates and the outputs keep their incoming values.
      Throw ex

    Finally
      ' The connection is left open when a transaction was passed, because the caller owns it.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This shortest form takes no filter and uses the default connection without a transaction.
  ''' </summary>
  Public Shared Function pr_l_getItemExtention( _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemExtention(Nothing, return_value, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' This form takes an explicit connection string name and no transaction.
  ''' </summary>
  Public Shared Function pr_l_getItemExtention( _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet
    Return pr_l_getItemExtention(Nothing, return_value, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' This form takes a transaction and the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemExtention( _
     ByVal transaction As DbTransaction, _
     ByRef return_value As Nullable(Of Integer), _
            ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemExtention(transaction, return_value, [error], debug, Nothing)
  End Function

  Public Shared Function pr_l_getItemExtention( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet


    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemExtention")


    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' The 4000-character size set right after this binding is required for the output text to come
    ' back.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters.Item("@error").Size = 4000

    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      ' The transaction, when present, decides which connection runs the command.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      ' The procedure's message replaces the caller's text only when it is not NULL.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      Throw ex

    Finally
      ' The owned connection is closed here; a transaction's connection is not touched.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This shortest form takes two independent filters, category and employee, with no transaction
  ''' and the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemExtentionlist( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
          ByVal p_employeeid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemExtentionlist(Nothing, return_value, p_categoryid, p_employeeid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' This form takes the two filters plus a named connection string.
  ''' </summary>
  Public Shared Function pr_l_getItemExtentionlist( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
          ByVal p_employeeid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet
    Return pr_l_getItemExtentionlist(Nothing, return_value, p_categoryid, p_employeeid, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' This form takes the two filters inside the caller's transaction.
  ''' </summary>
  Public Shared Function pr_l_getItemExtentionlist( _
     ByVal transaction As DbTransaction, _
     ByRef return_value As Nullable(Of Integer), _
           ByVal p_categoryid As Nullable(Of Integer), _
           ByVal p_employeeid As Nullable(Of Integer), _
            ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemExtentionlist(transaction, return_value, p_categoryid, p_employeeid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' The full form binds category and employee separately, so either, both or neither can be NULL.
  ''' </summary>
  Public Shared Function pr_l_getItemExtentionlist( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
          ByVal p_employeeid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet


    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemExtentionlist")


    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' For example, (p_categoryid = 3, p_employeeid = Nothing) sends category 3 and employee NULL.
    If Not p_categoryid Is Nothing Then
      db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
    Else
      db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The employee filter is handled independently of the category one. Nothing becomes DBNull
    ' here as well.
    If Not p_employeeid Is Nothing Then
      db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
    Else
      db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters.Item("@error").Size = 4000

    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      ' Running on the caller's transaction lets the query see that transaction's pending changes.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      ' The error text is copied back only when non-NULL.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      Throw ex

    Finally
      ' The connection is closed only when no transaction was given.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This shortest form takes no filter, with no transaction and the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemIssue( _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemIssue(Nothing, return_value, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' This form uses a named connection string, or the default when the name is Nothing or "".
  ''' </summary>
  Public Shared Function pr_l_getItemIssue( _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet
    Return pr_l_getItemIssue(Nothing, return_value, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' This form joins the caller's transaction on the default connection.
  ''' </summary>
  Public Shared Function pr_l_getItemIssue( _
     ByVal transaction As DbTransaction, _
     ByRef return_value As Nullable(Of Integer), _
            ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemIssue(transaction, return_value, [error], debug, Nothing)
  End Function

  Public Shared Function pr_l_getItemIssue( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
             ) As DataSet


    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemIssue")


    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters.Item("@error").Size = 4000

    ' Nothing becomes SQL NULL for the flag, as in the other procedures.
    If Not debug Is Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

      ' The same ownership rule holds: the library's own connection without a transaction, the
      ' caller's connection with one.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' The status is read back only after execution, and only when non-NULL.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If

      Return dataSetValue

    Catch ex As Exception

      ' Exceptions reach the caller, and the ByRef outputs are not updated.
      Throw ex

    Finally
      ' The connection is closed here only when this call opened it.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' This shortest form passes the category filter and forwards with Nothing for both transaction
  ''' and connection name, so the default connection is used outside any transaction.
  ''' </summary>
  Public Shared Function pr_l_getItemIssuelist( _
    ByRef return_value As Nullable(Of Integer), _
          ByVal p_categoryid As Nullable(Of Integer), _
           ByRef [error] As String, _
          ByVal debug As Nullable(Of Boolean) _
     ) As DataSet
    Return pr_l_getItemIssuelist(Nothing, return_value, p_categoryid, [error], debug, Nothing)
  End Function

End Class
