Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


  #Region "pr_p_GetSBQApplicantAddress"
  '/// <summary>
  '/// This is Procedure used to Fetch Applicant Address.
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicantid">Correspond to the database parameter @applicantId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantAddress(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal applicantid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Runs pr_p_GetSBQApplicantAddress and returns its result sets. The ByRef arguments carry
    ' the procedure's return code, query text and error text back to the caller.
    Dim db As Database = Nothing

    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If String.IsNullOrEmpty(connectionStringName) Then
      ' Both Nothing and an empty name fall back to the connection string name held by
      ' ConfigManager.
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' The command is sent as a stored procedure, so the parameters below are matched by name.
    ' Each name must match the procedure's own parameter exactly.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQApplicantAddress")

    ' For a ReturnValue parameter the value passed in is not sent to the procedure. return_value
    ' is only written after execution.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A missing id is sent as DBNull so the procedure receives SQL NULL. An ADO.NET parameter
    ' whose value is Nothing is not sent at all, so the procedure's default would apply instead,
    ' or an error if the parameter is required.
    If applicantid IsNot Nothing Then
      db.AddParameter(dbCommand, "@applicantId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, applicantid)
    Else
      db.AddParameter(dbCommand, "@applicantId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If

    ' Because this is InputOutput, the caller's current return_query text is sent to the
    ' procedure as well as read back from it.
    db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Size must be set before execution. SqlClient rejects a variable-length output parameter
    ' with no size, and returned text longer than 4000 characters is cut to 4000.
    dbCommand.Parameters("@Return_Query").Size = 4000

    ' Same rules as @Return_Query. The caller's [error] text goes in, and up to 4000 characters
    ' come back.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    ' Nothing for debug becomes SQL NULL, so how a NULL flag is treated is up to the procedure.
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If


    Dim dataSetValue As DataSet
    Try
      ' The timeout comes from configuration for every call. The shown overloads give no
      ' per-call override.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      ' With no transaction the command runs on its own connection. With one, it runs on the
      ' transaction's connection and becomes part of that transaction's commit or rollback.
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' Output values are read only after ExecuteDataSet has consumed every result set, because
      ' SQL Server fills output and return parameters only once the results are fully read. Each
      ' IsDBNull check guards the cast, since CType or CStr on DBNull would throw. If execution
      ' throws, none of these lines run and every ByRef argument keeps the value the caller
      ' passed.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If

      ' When the procedure leaves @Return_Query NULL, return_query keeps whatever the caller
      ' passed in; it is not reset to Nothing.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
        return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
      End If

      ' As above, a NULL @error leaves [error] unchanged. Callers that test it afterwards for a
      ' new message should clear it before the call.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return dataSetValue

    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when no transaction was given. With a transaction the
      ' connection belongs to the caller, and closing it here would end the transaction and roll
      ' back its uncommitted work.
      If transaction Is Nothing Then
        ' Connection may be Nothing or already closed. Both cases are skipped, so Close is only
        ' called on an open connection.
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try

  End Function
  #End Region


  #Region "pr_p_GetSBQApplicantIndebted"
  '/// <summary>
  '/// This is Applicant Indebted Information
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantIndebted(ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Shortest form, with no transaction and the default connection string. The ByRef arguments
    ' are forwarded ByRef, so values written by the full overload reach this caller.
    Return pr_p_GetSBQApplicantIndebted(transaction:=Nothing, return_value:=return_value, applicanttypeid:=applicanttypeid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Applicant Indebted Information
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantIndebted(ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Runs outside any transaction on the named connection string. Nothing or an empty name
    ' falls back to the default.
    Return pr_p_GetSBQApplicantIndebted(transaction:=Nothing, return_value:=return_value, applicanttypeid:=applicanttypeid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=connectionStringName)
  End Function

  '/// <summary>
  '/// This is Applicant Indebted Information
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantIndebted(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Joins the caller's transaction on the default connection string. The caller must commit or
    ' roll back, and the connection is left open afterwards.
    Return pr_p_GetSBQApplicantIndebted(transaction:=transaction, return_value:=return_value, applicanttypeid:=applicanttypeid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Applicant Indebted Information
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantIndebted(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Full form for pr_p_GetSBQApplicantIndebted. It follows the same steps as the address call,
    ' with @applicanttypeId as the only key.
    Dim db As Database = Nothing

    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQApplicantIndebted")

    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Nothing for applicanttypeid is sent as SQL NULL rather than omitted.
    If applicanttypeid IsNot Nothing Then
      db.AddParameter(dbCommand, "@applicanttypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, applicanttypeid)
    Else
      db.AddParameter(dbCommand, "@applicanttypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If

    db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Set before execution, as for every variable-length output. Longer returned text is cut to
    ' 4000 characters.
    dbCommand.Parameters("@Return_Query").Size = 4000

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If


    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
        return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
      End If

      ' A NULL @error leaves the caller's [error] text in place.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return dataSetValue

    Catch ex As Exception
      Throw ex
    Finally
      ' Only a connection this call owns is closed. A transaction's connection stays open for
      ' the caller.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try

  End Function
  #End Region


  #Region "pr_p_GetSBQApplicantName"
  '/// <summary>
  '/// This is Procedure used to Fetch Applicant Name.
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="taregetmarketid">Correspond to the database parameter @taregetmarketId of type System.Int32</param>
  '/// <param name="orgelementid">Correspond to the database parameter @orgElementId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantName(ByRef return_value As Nullable(Of Int32), ByVal taregetmarketid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' No transaction, default connection string. Both ids may be Nothing independently.
    Return pr_p_GetSBQApplicantName(transaction:=Nothing, return_value:=return_value, taregetmarketid:=taregetmarketid, orgelementid:=orgelementid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Procedure used to Fetch Applicant Name.
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="taregetmarketid">Correspond to the database parameter @taregetmarketId of type System.Int32</param>
  '/// <param name="orgelementid">Correspond to the database parameter @orgElementId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantName(ByRef return_value As Nullable(Of Int32), ByVal taregetmarketid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Runs outside any transaction on the named connection string, falling back to the default
    ' when the name is Nothing or empty.
    Return pr_p_GetSBQApplicantName(transaction:=Nothing, return_value:=return_value, taregetmarketid:=taregetmarketid, orgelementid:=orgelementid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=connectionStringName)
  End Function

  '/// <summary>
  '/// This is Procedure used to Fetch Applicant Name.
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="taregetmarketid">Correspond to the database parameter @taregetmarketId of type System.Int32</param>
  '/// <param name="orgelementid">Correspond to the database parameter @orgElementId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal taregetmarketid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Joins the caller's transaction on the default connection string. The connection is not
    ' closed by this call.
    Return pr_p_GetSBQApplicantName(transaction:=transaction, return_value:=return_value, taregetmarketid:=taregetmarketid, orgelementid:=orgelementid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Procedure used to Fetch Applicant Name.
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="taregetmarketid">Correspond to the database parameter @taregetmarketId of type System.Int32</param>
  '/// <param name="orgelementid">Correspond to the database parameter @orgElementId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal taregetmarketid As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Full form for pr_p_GetSBQApplicantName, taking two keys instead of one.
    Dim db As Database = Nothing

    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQApplicantName")

    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Each id is mapped to SQL NULL on its own, so the procedure may receive one key, both keys
    ' or neither.
    If taregetmarketid IsNot Nothing Then
      ' The parameter name is spelled @taregetmarketId. Since binding is by name, it has to stay
      ' as the procedure declares it.
      db.AddParameter(dbCommand, "@taregetmarketId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, taregetmarketid)
    Else
      db.AddParameter(dbCommand, "@taregetmarketId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If

    If orgelementid IsNot Nothing Then
      db.AddParameter(dbCommand, "@orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
    Else
      db.AddParameter(dbCommand, "@orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If

    db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Returned text beyond 4000 characters is cut.
    dbCommand.Parameters("@Return_Query").Size = 4000

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If


    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
        return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return dataSetValue

    Catch ex As Exception
      Throw ex
    Finally
      ' With a transaction the connection is left open, because closing it would roll back the
      ' caller's uncommitted work.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try

  End Function
  #End Region


  #Region "pr_p_GetSBQApplicantbank"
  '/// <summary>
  '/// This is Applicant Bank Information
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantbank(ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' No transaction, default connection string. The ByRef values flow back through the full
    ' overload.
    Return pr_p_GetSBQApplicantbank(transaction:=Nothing, return_value:=return_value, applicanttypeid:=applicanttypeid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Applicant Bank Information
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantbank(ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Runs outside any transaction on the named connection string, or on the default when the
    ' name is Nothing or empty.
    Return pr_p_GetSBQApplicantbank(transaction:=Nothing, return_value:=return_value, applicanttypeid:=applicanttypeid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=connectionStringName)
  End Function

  '/// <summary>
  '/// This is Applicant Bank Information
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantbank(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Joins the caller's transaction on the default connection string. Commit, rollback and
    ' closing are left to the caller.
    Return pr_p_GetSBQApplicantbank(transaction:=transaction, return_value:=return_value, applicanttypeid:=applicanttypeid, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Applicant Bank Information
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="applicanttypeid">Correspond to the database parameter @applicanttypeId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQApplicantbank(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal applicanttypeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Full form for pr_p_GetSBQApplicantbank. It takes the same single key as the indebted call
    ' but runs a different procedure.
    Dim db As Database = Nothing

    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQApplicantbank")

    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Nothing for applicanttypeid becomes SQL NULL.
    If applicanttypeid IsNot Nothing Then
      db.AddParameter(dbCommand, "@applicanttypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, applicanttypeid)
    Else
      db.AddParameter(dbCommand, "@applicanttypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If

    db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Must be set before execution. Returned text longer than 4000 characters is cut.
    dbCommand.Parameters("@Return_Query").Size = 4000

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If


    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
        return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return dataSetValue

    Catch ex As Exception
      Throw ex
    Finally
      ' Closing happens only when no transaction was given.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try

  End Function
  #End Region


  #Region "pr_p_GetSBQColumnFormula"
  '/// <summary>
  '/// This is Procedure used to Fetch Column Formula.
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQColumnFormula(ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Takes no key at all. The only inputs are the two text parameters and the debug flag.
    Return pr_p_GetSBQColumnFormula(transaction:=Nothing, return_value:=return_value, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Procedure used to Fetch Column Formula.
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQColumnFormula(ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Runs outside any transaction on the named connection string, or on the default when the
    ' name is Nothing or empty.
    Return pr_p_GetSBQColumnFormula(transaction:=Nothing, return_value:=return_value, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=connectionStringName)
  End Function

  '/// <summary>
  '/// This is Procedure used to Fetch Column Formula.
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQColumnFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Joins the caller's transaction on the default connection string. The connection stays open
    ' afterwards.
    Return pr_p_GetSBQColumnFormula(transaction:=transaction, return_value:=return_value, return_query:=return_query, [error]:=[error], debug:=debug, connectionStringName:=Nothing)
  End Function

  '/// <summary>
  '/// This is Procedure used to Fetch Column Formula.
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQColumnFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Full form for pr_p_GetSBQColumnFormula. Apart from having no key parameters, it follows
    ' the same steps as the other procedures.
    Dim db As Database = Nothing

    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQColumnFormula")

    ' No input parameter lies between the return value and the text parameters, so only
    ' @Return_Query, @error and @Debug reach the procedure.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Text longer than 4000 characters comes back cut.
    dbCommand.Parameters("@Return_Query").Size = 4000

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If


    Dim dataSetValue As DataSet
    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        dataSetValue = db.ExecuteDataSet(dbCommand)
      Else
        dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
      End If

      ' All three outputs are read only after every result set has been consumed, and a NULL
      ' leaves the caller's value unchanged.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
        return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
      End If

      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If
      Return dataSetValue

    Catch ex As Exception
      Throw ex
    Finally
      ' Only a connection this call owns is closed.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try

  End Function
  #End Region


  #Region "pr_p_GetSBQLoanAnnexColFormula"
  '/// <summary>
  '/// This is used to Fetch Annex Column Names and its formula.
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="loancaseid">Correspond to the database parameter @loancaseid of type System.Int32</param>
  '/// <param name="loanannexid">Correspond to the database parameter @loanannexId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQLoanAnnexColFormula(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal loanannexid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Arguments here are positional, so their order must stay transaction, return_value,
    ' loancaseid, loanannexid, return_query, [error], debug, connectionStringName. loancaseid
    ' and loanannexid are both Nullable(Of Int32), so a reordered signature would still compile
    ' and silently swap the two keys.
    Return pr_p_GetSBQLoanAnnexColFormula(Nothing, return_value, loancaseid, loanannexid, return_query, [error], debug, Nothing)
  End Function

  '/// <summary>
  '/// This is used to Fetch Annex Column Names and its formula.
  '/// </summary>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="loancaseid">Correspond to the database parameter @loancaseid of type System.Int32</param>
  '/// <param name="loanannexid">Correspond to the database parameter @loanannexId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <param name="connectionStringName">The connection string name to use</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQLoanAnnexColFormula(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal loanannexid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    ' Same positional order as above, with no transaction and the given connection string name.
    ' Nothing or an empty name selects the default.
    Return pr_p_GetSBQLoanAnnexColFormula(Nothing, return_value, loancaseid, loanannexid, return_query, [error], debug, connectionStringName)
  End Function

  '/// <summary>
  '/// This is used to Fetch Annex Column Names and its formula.
  '/// </summary>
  '/// <param name="transaction">The Transaction to include this Executor call into</param>
  '/// <param name="return_value">Correspond to the database parameter @RETURN_VALUE of type System.Int32</param>
  '/// <param name="loancaseid">Correspond to the database parameter @loancaseid of type System.Int32</param>
  '/// <param name="loanannexid">Correspond to the database parameter @loanannexId of type System.Int32</param>
  '/// <param name="return_query">Correspond to the database parameter @Return_Query of type System.String</param>
  '/// <param name="error">Correspond to the database parameter @error of type System.String</param>
  '/// <param name="debug">Correspond to the database parameter @Debug of type System.Boolean</param>
  '/// <returns>DataSet</returns>
  Public Shared Function pr_p_GetSBQLoanAnnexColFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal loanannexid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
    ' Same positional order, joining the caller's transaction on the default connection string.
    ' The ByRef arguments are forwarded ByRef, so the returned code and texts reach this caller.
    Return pr_p_GetSBQLoanAnnexColFormula(transaction, return_value, loancaseid, loanannexid, return_query, [error], debug, Nothing)
  End Function

  #End Region

End Class
