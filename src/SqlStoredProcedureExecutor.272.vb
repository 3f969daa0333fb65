' Each public function runs one SQL Server stored procedure of the same name through the
' Enterprise Library Data block and returns its result sets as a DataSet. The shorter overloads
' only fill in Nothing for the transaction and/or the connection string name and forward to the
' overload taking both, so every call path ends in the same steps: resolve a Database, build a
' stored-procedure command, add one parameter per procedure argument, execute, then copy output
' values back into the caller's ByRef arguments. A caller that passes a DbTransaction owns that
' connection, and the code closes the command's connection only when no transaction was given.
' Nullable arguments without a value are always sent as DBNull.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_getBillCollectionDetails"
  #Region "Return a DataSet"

  Public Overloads Shared Function pr_x_getBillCollectionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByVal p_passflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database

    ' Null and empty names are treated alike, so passing "" selects the configured default
    ' connection string rather than failing on a blank name.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' The command text is the procedure name, so it must match the database object exactly; every
    ' parameter added below is matched to that procedure by name.
    Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("pr_x_getBillCollectionDetails")
    ' For a ReturnValue parameter the value passed in is ignored by the server. The caller's
    ' return_value only matters if the procedure yields DBNull, in which case it is left
    ' unchanged.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' The parameter is added in both branches, so the procedure always receives it. A missing id
    ' becomes SQL NULL and never falls back to the procedure's own default. For example, Nothing
    ' sends NULL and 42 sends 42.
    If p_billcollectionid.HasValue Then
      db.AddParameter(dbCommand, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
    Else
      db.AddParameter(dbCommand, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_passflag.HasValue Then
      db.AddParameter(dbCommand, "@p_PassFlag", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_passflag)
    Else
      db.AddParameter(dbCommand, "@p_PassFlag", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error travels both ways: the caller's current text goes in, and the procedure's text comes
    ' back through the same ByRef argument.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' A variable-length output parameter needs an explicit size for the provider to return its
    ' value. Messages longer than 4000 characters come back cut to 4000.
    dbCommand.Parameters("@error").Size = 4000
    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If


    Try

      ' The timeout comes from configuration and is set before either execute path, so both the
      ' transactional and non-transactional calls share it.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As DataSet
      ' Without a transaction, ExecuteDataSet opens a connection of its own. With one, the command
      ' runs on the transaction's connection so it sees and joins the caller's uncommitted work.
      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(dbCommand)
      Else
        ds = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Output and return values are read only after ExecuteDataSet, because the server sends them
      ' once all result sets have been consumed. When the value is DBNull, the caller's ByRef
      ' value is kept as it was.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        ' GetParameterValue returns Object, and this assignment relies on an implicit conversion
        ' to Nullable(Of Int32).
        return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
      End If
      ' If the procedure leaves @error as NULL, the text the caller passed in is what the caller
      ' sees afterwards.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = db.GetParameterValue(dbCommand, "@error")
      End If
      Return ds
    Catch ex As Exception
      Throw ex
    Finally
      ' Closing is skipped when a transaction was passed, because that connection must stay open
      ' until the caller commits or rolls back. The Nothing and Open checks keep the close from
      ' failing when no connection is attached or it is already closed.
      If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function
  ''' <summary>
  ''' Forwards with no transaction and no connection name, so the call runs on its own connection
  ''' against the configured default database. return_value is passed ByRef through the chain so the
  ''' result reaches this caller.
  ''' </summary>
  Public Overloads Shared Function pr_x_getBorrowingAccountHeadAnalysis(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getBorrowingAccountHeadAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, Nothing)
    Return ds
  End Function
  ''' <summary>
  ''' Same as the overload above but lets the caller choose a named connection string. Nothing or ""
  ''' still falls back to the default.
  ''' </summary>
  Public Overloads Shared Function pr_x_getBorrowingAccountHeadAnalysis(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim ds As DataSet = pr_x_getBorrowingAccountHeadAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, connectionStringName)
    Return ds
  End Function

  ''' <summary>
  ''' Runs within the caller's transaction on the default connection string. The caller must keep
  ''' the transaction's connection open and commit or roll back afterwards.
  ''' </summary>
  Public Overloads Shared Function pr_x_getBorrowingAccountHeadAnalysis(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getBorrowingAccountHeadAnalysis(transaction, return_value, p_orgelementid, p_uptodate, debug, Nothing)
    Return ds
  End Function

  Public Overloads Shared Function pr_x_getBorrowingAccountHeadAnalysis(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("pr_x_getBorrowingAccountHeadAnalysis")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A missing org element id is sent as SQL NULL rather than being left out of the call.
    If p_orgelementid.HasValue Then
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The date is passed as DbType.DateTime. Nothing sends NULL, which leaves the meaning of an
    ' open-ended date to the procedure.
    If p_uptodate.HasValue Then
      db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
    Else
      db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If


    Try

      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As DataSet
      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(dbCommand)
      Else
        ds = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Read after the DataSet is filled. A DBNull result leaves return_value as the caller passed
      ' it.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
      End If
      Return ds
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only on the non-transactional path, for the same reason as in the
      ' other full overloads.
      If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function
  ''' <summary>
  ''' Shortest pr_x_getCCODBalance overload: no transaction and the default connection string.
  ''' [error] is ByRef and passed down the chain, so the procedure's message returns to this caller.
  ''' </summary>
  Public Overloads Shared Function pr_x_getCCODBalance(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getCCODBalance(Nothing, return_value, p_accountid, p_workingdate, [error], debug, Nothing)
    Return ds
  End Function
  ''' <summary>
  ''' Adds the connection string name. A Nothing or empty name behaves like the four-argument
  ''' overload above.
  ''' </summary>
  Public Overloads Shared Function pr_x_getCCODBalance(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim ds As DataSet = pr_x_getCCODBalance(Nothing, return_value, p_accountid, p_workingdate, [error], debug, connectionStringName)
    Return ds
  End Function

  ''' <summary>
  ''' Runs within the caller's transaction on the default connection string.
  ''' </summary>
  Public Overloads Shared Function pr_x_getCCODBalance(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getCCODBalance(transaction, return_value, p_accountid, p_workingdate, [error], debug, Nothing)
    Return ds
  End Function

  Public Overloads Shared Function pr_x_getCCODBalance(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' Procedure name and parameter names must match the database definition, since parameters are
    ' bound by name.
    Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("pr_x_getCCODBalance")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_accountid.HasValue Then
      db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
      db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Nothing for the working date is sent as SQL NULL. Any value is sent unchanged as a DateTime.
    If p_workingdate.HasValue Then
      db.AddParameter(dbCommand, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
    Else
      db.AddParameter(dbCommand, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Same two-way @error handling as the other overloads: input text goes in, and any non-NULL
    ' output replaces it.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The size caps the returned message at 4000 characters.
    dbCommand.Parameters("@error").Size = 4000
    ' This overload names the parameter @Debug, while the others use @debug.
    If debug.HasValue Then
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If


    Try

      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As DataSet
      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(dbCommand)
      Else
        ds = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' After execution both outputs are copied back, and each is skipped when DBNull so the
      ' caller's value survives.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = db.GetParameterValue(dbCommand, "@error")
      End If
      Return ds
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function
  ''' <summary>
  ''' Default-connection, non-transactional entry point for pr_x_getChartOfAccount.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChartOfAccount(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getChartOfAccount(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    Return ds
  End Function
  ''' <summary>
  ''' Same call with a chosen connection string. Nothing or "" selects the configured default.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChartOfAccount(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim ds As DataSet = pr_x_getChartOfAccount(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
    Return ds
  End Function

  ''' <summary>
  ''' Runs within the caller's transaction on the default connection string.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChartOfAccount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getChartOfAccount(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    Return ds
  End Function

  Public Overloads Shared Function pr_x_getChartOfAccount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("pr_x_getChartOfAccount")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A missing account head id is sent as SQL NULL, which the procedure receives explicitly
    ' instead of applying its parameter default.
    If p_accountheadid.HasValue Then
      db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Input/output message parameter. The caller's text goes in, and the procedure's text comes
    ' back when it is not NULL.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If


    Try

      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As DataSet
      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(dbCommand)
      Else
        ds = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Output values are available only once the DataSet fill has read every result set, which is
      ' why they are read here and not before execution.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = db.GetParameterValue(dbCommand, "@error")
      End If
      Return ds
    Catch ex As Exception
      Throw ex
    Finally
      ' When the caller supplied a transaction, its connection is left open for the caller to
      ' finish the transaction.
      If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function
  ''' <summary>
  ''' Default-connection, non-transactional entry point for pr_x_getChequeBookDetails.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChequeBookDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_criteria As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getChequeBookDetails(Nothing, return_value, p_accountid, p_criteria, [error], debug, Nothing)
    Return ds
  End Function
  ''' <summary>
  ''' Adds an explicit connection string name and still runs outside any transaction.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChequeBookDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_criteria As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim ds As DataSet = pr_x_getChequeBookDetails(Nothing, return_value, p_accountid, p_criteria, [error], debug, connectionStringName)
    Return ds
  End Function

  ''' <summary>
  ''' Runs within the caller's transaction on the default connection string.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChequeBookDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_criteria As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getChequeBookDetails(transaction, return_value, p_accountid, p_criteria, [error], debug, Nothing)
    Return ds
  End Function

  ''' <summary>
  ''' Full overload for pr_x_getChequeBookDetails. It takes an account id and a Boolean criteria
  ''' flag and follows the same build, execute and copy-back sequence as the other full overloads.
  ''' </summary>
  Public Overloads Shared Function pr_x_getChequeBookDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_criteria As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("pr_x_getChequeBookDetails")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_accountid.HasValue Then
      db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
      db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The criteria flag is passed as a Boolean. Nothing sends SQL NULL, so the procedure sees
    ' three possible states: True, False or NULL.
    If p_criteria.HasValue Then
      db.AddParameter(dbCommand, "@p_criteria", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
    Else
      db.AddParameter(dbCommand, "@p_criteria", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000
    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If


    Try

      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As DataSet
      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(dbCommand)
      Else
        ds = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Both outputs are copied back only when the server returned a non-NULL value.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = db.GetParameterValue(dbCommand, "@error")
      End If
      Return ds
    Catch ex As Exception
      Throw ex
    Finally
      ' The command's connection is closed only on the non-transactional path, after the outputs
      ' have been read.
      If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
        dbCommand.Connection.Close()
      End If
    End Try
  End Function
  ''' <summary>
  ''' Shortest pr_x_getClientAccountBalancing overload. It forwards with Nothing for both the
  ''' transaction and the connection string name, so the call runs on its own connection against the
  ''' configured default. p_method is a Decimal and isnestedcalling a Boolean, both passed on
  ''' unchanged.
  ''' </summary>
  Public Overloads Shared Function pr_x_getClientAccountBalancing(ByRef return_value As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_method As System.Nullable(Of Decimal), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getClientAccountBalancing(Nothing, return_value, p_asondate, p_agentid, p_agentclientid, p_method, isnestedcalling, [error], debug, Nothing)
    Return ds
  End Function
  ''' <summary>
  ''' Same as above but with a chosen connection string name. Nothing or "" selects the default.
  ''' </summary>
  Public Overloads Shared Function pr_x_getClientAccountBalancing(ByRef return_value As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_method As System.Nullable(Of Decimal), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim ds As DataSet = pr_x_getClientAccountBalancing(Nothing, return_value, p_asondate, p_agentid, p_agentclientid, p_method, isnestedcalling, [error], debug, connectionStringName)
    Return ds
  End Function

  ''' <summary>
  ''' Runs within the caller's transaction and passes Nothing as the connection string name.
  ''' return_value and [error] are passed ByRef through the chain so the outputs return to this
  ''' caller.
  ''' </summary>
  Public Overloads Shared Function pr_x_getClientAccountBalancing(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_method As System.Nullable(Of Decimal), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Dim ds As DataSet = pr_x_getClientAccountBalancing(transaction, return_value, p_asondate, p_agentid, p_agentclientid, p_method, isnestedcalling, [error], debug, Nothing)
    Return ds
  End Function

#End Region
#End Region
#Region "Others"


#End Region

End Class
