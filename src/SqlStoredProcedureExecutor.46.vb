' Wraps stored procedures as shared functions that return the procedure's result sets as a
' DataSet. Each full overload gets a Database from DatabaseFactory, binds every argument as a
' typed parameter and runs the command. It then copies the return value and any output parameters
' back into the caller's ByRef arguments. The shorter overloads only forward to the full overload
' of the same procedure, passing Nothing for the transaction, the connection string name or both.
' The full overloads apply ConfigManager's command timeout and either let the library manage the
' connection or run inside the caller's DbTransaction.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
  Public Shared Function pr_b_AddHostAccount(transaction As DbTransaction, ByRef return_value As Integer?, p_hostedbyaccountid As Integer?, p_hostedaccountid As Integer?, p_enteredby As Integer?, ByRef [error] As String, _
    debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database
    ' Both Nothing and "" fall through to ConfigManager.ConnectionStringName, so a caller cannot
    ' pass an empty name to mean anything else.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = db.GetStoredProcCommand("pr_b_AddHostAccount")
    ' With direction ReturnValue, the value passed in is not sent to the procedure. The parameter
    ' only receives the integer the procedure returns, which is read back after execution.
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A Nothing nullable is bound as DBNull.Value, so the procedure sees SQL NULL. For example,
    ' p_hostedbyaccountid = Nothing reaches @p_hostedByAccountId as NULL rather than 0.
    If p_hostedbyaccountid.HasValue Then
      db.AddParameter(command, "@p_hostedByAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_hostedbyaccountid)
    Else
      db.AddParameter(command, "@p_hostedByAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_hostedaccountid.HasValue Then
      db.AddParameter(command, "@p_hostedAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_hostedaccountid)
    Else
      db.AddParameter(command, "@p_hostedAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_enteredby.HasValue Then
      db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
      db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error is InputOutput, so the caller's current string goes in and whatever the procedure
    ' writes comes back after execution.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' A variable-length output parameter needs an explicit Size, or the provider has no buffer
    ' length for the returned text. Here at most 4000 characters come back.
    command.Parameters("@error").Size = 4000

    ' In this procedure @debug is bound as Boolean (DbType.Boolean). A Nothing value is sent as
    ' NULL.
    If debug.HasValue Then
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' The timeout is set inside the Try so that a bad configured value still reaches the Finally
      ' cleanup.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      ' Without a transaction, ExecuteDataSet manages its own connection. With one, the command
      ' joins the transaction's connection, so it runs in the caller's unit of work.
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      ' Output values are read only after ExecuteDataSet has finished, because the provider fills
      ' them once the results are consumed. If the procedure leaves a value NULL, the ByRef
      ' argument keeps whatever the caller passed in.
      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
      End If

      ' Same rule as the return value: a NULL @error leaves the caller's [error] unchanged rather
      ' than setting it to Nothing.
      If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = CType(db.GetParameterValue(command, "@error"), String)
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed here only when no transaction was supplied. A transaction's
      ' connection must stay open so the caller can commit or roll back later.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Convenience overload: no transaction and the default connection string. It behaves exactly
  ''' like the six-argument overload with both set to Nothing.
  ''' </summary>
  Public Shared Function pr_b_AgentDataImport(ByRef return_value As Integer?, p_xml As String, p_enteredby As Integer?, debug As Boolean?) As DataSet
    Dim returnValue As DataSet = pr_b_AgentDataImport(Nothing, return_value, p_xml, p_enteredby, debug, Nothing)
    Return returnValue
  End Function

  ''' <summary>
  ''' Uses the given connection string name without a transaction. A Nothing or empty name still
  ''' falls back to the configured default in the full overload.
  ''' </summary>
  Public Shared Function pr_b_AgentDataImport(ByRef return_value As Integer?, p_xml As String, p_enteredby As Integer?, debug As Boolean?, connectionStringName As String) As DataSet
    Dim returnValue As DataSet = pr_b_AgentDataImport(Nothing, return_value, p_xml, p_enteredby, debug, connectionStringName)
    Return returnValue
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction on the configured default connection string.
  ''' </summary>
  Public Shared Function pr_b_AgentDataImport(transaction As DbTransaction, ByRef return_value As Integer?, p_xml As String, p_enteredby As Integer?, debug As Boolean?) As DataSet
    Dim returnValue As DataSet = pr_b_AgentDataImport(transaction, return_value, p_xml, p_enteredby, debug, Nothing)
    Return returnValue
  End Function

  Public Shared Function pr_b_AgentDataImport(transaction As DbTransaction, ByRef return_value As Integer?, p_xml As String, p_enteredby As Integer?, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = db.GetStoredProcCommand("pr_b_AgentDataImport")
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Only Nothing becomes NULL. An empty string "" is not Nothing, so it is sent as an empty
    ' varchar value.
    If p_xml IsNot Nothing Then
      db.AddParameter(command, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
    Else
      db.AddParameter(command, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Size is set after either branch because both bind the same parameter name. With Size 4000,
    ' no more than 4000 characters of p_xml are sent.
    command.Parameters("@p_xml").Size = 4000
    If p_enteredby.HasValue Then
      db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
      db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If debug.HasValue Then
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      ' return_value is updated only when the procedure produced a non-NULL return code.
      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  Public Shared Function pr_b_BankFD(ByRef return_value As Integer?, p_interestcalculationfrequency As Boolean?, p_depositunit As String, p_depositperiod As Integer?, p_depositdate As DateTime?, p_interestrate As Decimal?, _
    p_fdamount As Decimal?, p_dtmaturitydate As DateTime?) As DataSet
    Dim returnValue As DataSet = pr_b_BankFD(Nothing, return_value, p_interestcalculationfrequency, p_depositunit, p_depositperiod, p_depositdate, _
      p_interestrate, p_fdamount, p_dtmaturitydate, Nothing)
    Return returnValue
  End Function

  ''' <summary>
  ''' Same as the previous overload but with a chosen connection string name.
  ''' </summary>
  Public Shared Function pr_b_BankFD(ByRef return_value As Integer?, p_interestcalculationfrequency As Boolean?, p_depositunit As String, p_depositperiod As Integer?, p_depositdate As DateTime?, p_interestrate As Decimal?, _
    p_fdamount As Decimal?, p_dtmaturitydate As DateTime?, connectionStringName As String) As DataSet
    Dim returnValue As DataSet = pr_b_BankFD(Nothing, return_value, p_interestcalculationfrequency, p_depositunit, p_depositperiod, p_depositdate, _
      p_interestrate, p_fdamount, p_dtmaturitydate, connectionStringName)
    Return returnValue
  End Function

  ''' <summary>
  ''' Runs pr_b_BankFD inside the caller's transaction using the default connection string.
  ''' </summary>
  Public Shared Function pr_b_BankFD(transaction As DbTransaction, ByRef return_value As Integer?, p_interestcalculationfrequency As Boolean?, p_depositunit As String, p_depositperiod As Integer?, p_depositdate As DateTime?, _
    p_interestrate As Decimal?, p_fdamount As Decimal?, p_dtmaturitydate As DateTime?) As DataSet
    Dim returnValue As DataSet = pr_b_BankFD(transaction, return_value, p_interestcalculationfrequency, p_depositunit, p_depositperiod, p_depositdate, _
      p_interestrate, p_fdamount, p_dtmaturitydate, Nothing)
    Return returnValue
  End Function

  ''' <summary>
  ''' Full overload for pr_b_BankFD. It has no output parameters besides the return code, so callers
  ''' get results only from the DataSet and return_value.
  ''' </summary>
  Public Shared Function pr_b_BankFD(transaction As DbTransaction, ByRef return_value As Integer?, p_interestcalculationfrequency As Boolean?, p_depositunit As String, p_depositperiod As Integer?, p_depositdate As DateTime?, _
    p_interestrate As Decimal?, p_fdamount As Decimal?, p_dtmaturitydate As DateTime?, connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = db.GetStoredProcCommand("pr_b_BankFD")
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_interestcalculationfrequency.HasValue Then
      db.AddParameter(command, "@p_interestCalculationFrequency", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_interestcalculationfrequency)
    Else
      db.AddParameter(command, "@p_interestCalculationFrequency", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' p_depositunit is bound as AnsiString (non-Unicode). As with p_xml, "" is sent as an empty
    ' value and only Nothing becomes NULL.
    If p_depositunit IsNot Nothing Then
      db.AddParameter(command, "@p_depositUnit", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_depositunit)
    Else
      db.AddParameter(command, "@p_depositUnit", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Size 6 caps the deposit unit sent to the procedure at six characters.
    command.Parameters("@p_depositUnit").Size = 6
    If p_depositperiod.HasValue Then
      db.AddParameter(command, "@p_depositPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositperiod)
    Else
      db.AddParameter(command, "@p_depositPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_depositdate.HasValue Then
      db.AddParameter(command, "@p_depositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositdate)
    Else
      db.AddParameter(command, "@p_depositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_interestrate.HasValue Then
      db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
    Else
      db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Scale is set on the generic IDbDataParameter interface so that it applies to whatever
    ' provider the Database created. Two digits after the decimal point are declared for the rate.
    CType(command.Parameters("@p_interestRate"), IDbDataParameter).Scale = CByte(2)
    If p_fdamount.HasValue Then
      ' The deposit amount is bound as DbType.Currency rather than Decimal, so it follows the
      ' provider's money type mapping.
      db.AddParameter(command, "@p_fdAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_fdamount)
    Else
      db.AddParameter(command, "@p_fdAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_dtmaturitydate.HasValue Then
      db.AddParameter(command, "@p_dtMaturityDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dtmaturitydate)
    Else
      db.AddParameter(command, "@p_dtMaturityDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Forwards to the full pr_b_CalIntSbCaRdAccClosing overload with no transaction and the default
  ''' connection string. p_outintcalamount and [error] are ByRef, so the full overload's output
  ''' values reach the caller through this method.
  ''' </summary>
  Public Shared Function pr_b_CalIntSbCaRdAccClosing(ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_orgelementid As Integer?, p_lastintchargedon As Date?, _
    p_workingdate As Date?, p_interestrate As Decimal?, p_userid As Integer?, ByRef p_outintcalamount As Decimal?, ByRef [error] As String, debug As Integer?) As DataSet
    Dim returnValue As DataSet = pr_b_CalIntSbCaRdAccClosing(Nothing, return_value, p_accountheadid, p_accountid, p_orgelementid, p_lastintchargedon, _
      p_workingdate, p_interestrate, p_userid, p_outintcalamount, [error], debug, Nothing)
    Return returnValue
  End Function

  ''' <summary>
  ''' Same forwarding with a caller-chosen connection string name.
  ''' </summary>
  Public Shared Function pr_b_CalIntSbCaRdAccClosing(ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_orgelementid As Integer?, p_lastintchargedon As Date?, _
    p_workingdate As Date?, p_interestrate As Decimal?, p_userid As Integer?, ByRef p_outintcalamount As Decimal?, ByRef [error] As String, debug As Integer?, connectionStringName As String) As DataSet
    Dim returnValue As DataSet = pr_b_CalIntSbCaRdAccClosing(Nothing, return_value, p_accountheadid, p_accountid, p_orgelementid, p_lastintchargedon, _
      p_workingdate, p_interestrate, p_userid, p_outintcalamount, [error], debug, connectionStringName)
    Return returnValue
  End Function

  ''' <summary>
  ''' Runs pr_b_CalIntSbCaRdAccClosing inside the caller's transaction on the default connection
  ''' string.
  ''' </summary>
  Public Shared Function pr_b_CalIntSbCaRdAccClosing(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_orgelementid As Integer?, p_lastintchargedon As Date?, _
    p_workingdate As Date?, p_interestrate As Decimal?, p_userid As Integer?, ByRef p_outintcalamount As Decimal?, ByRef [error] As String, debug As Integer?) As DataSet
    Dim returnValue As DataSet = pr_b_CalIntSbCaRdAccClosing(transaction, return_value, p_accountheadid, p_accountid, p_orgelementid, p_lastintchargedon, _
      p_workingdate, p_interestrate, p_userid, p_outintcalamount, [error], debug, Nothing)
    Return returnValue
  End Function

  Public Shared Function pr_b_CalIntSbCaRdAccClosing(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_orgelementid As Integer?, p_lastintchargedon As Date?, _
    p_workingdate As Date?, p_interestrate As Decimal?, p_userid As Integer?, ByRef p_outintcalamount As Decimal?, ByRef [error] As String, debug As Integer?, connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = db.GetStoredProcCommand("pr_b_CalIntSbCaRdAccClosing")
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_accountheadid.HasValue Then
      db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_accountid.HasValue Then
      db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
      db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_orgelementid.HasValue Then
      db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_lastintchargedon.HasValue Then
      db.AddParameter(command, "@p_lastIntChargedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_lastintchargedon)
    Else
      db.AddParameter(command, "@p_lastIntChargedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_workingdate.HasValue Then
      db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
    Else
      db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_interestrate.HasValue Then
      ' Here the rate parameter is @p_InterestRate and no Scale is set, unlike the pr_b_BankFD
      ' rate.
      db.AddParameter(command, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
    Else
      db.AddParameter(command, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_userid.HasValue Then
      db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
    Else
      db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' InputOutput rather than Output, so the caller's current amount, including Nothing, is passed
    ' in before the procedure overwrites it.
    db.AddParameter(command, "@p_outIntCalAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outintcalamount)
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim result As DataSet
      If transaction Is Nothing Then
        result = db.ExecuteDataSet(command)
      Else
        result = db.ExecuteDataSet(command, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
      End If

      ' A NULL calculated amount leaves p_outintcalamount as it was passed. A caller that needs to
      ' detect "no amount" should pass Nothing in.
      If Not IsDBNull(db.GetParameterValue(command, "@p_outIntCalAmount")) Then
        p_outintcalamount = CType(db.GetParameterValue(command, "@p_outIntCalAmount"), Decimal?)
      End If

      ' The same NULL rule applies to @error: the caller's string survives if the procedure leaves
      ' it NULL.
      If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = CType(db.GetParameterValue(command, "@error"), String)
      End If

      Return result
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Forwards pr_b_CashBook with no transaction and the default connection string. The as-on date,
  ''' [error] and debug pass straight through.
  ''' </summary>
  Public Shared Function pr_b_CashBook(ByRef return_value As Integer?, p_asondate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
    Dim returnValue As DataSet = pr_b_CashBook(Nothing, return_value, p_asondate, [error], debug, Nothing)
    Return returnValue
  End Function

  ''' <summary>
  ''' Same forwarding with a caller-chosen connection string name.
  ''' </summary>
  Public Shared Function pr_b_CashBook(ByRef return_value As Integer?, p_asondate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim returnValue As DataSet = pr_b_CashBook(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
    Return returnValue
  End Function

  ''' <summary>
  ''' Runs pr_b_CashBook inside the caller's transaction on the default connection string. [error]
  ''' stays ByRef, so the text the procedure returns reaches the caller.
  ''' </summary>
  Public Shared Function pr_b_CashBook(transaction As DbTransaction, ByRef return_value As Integer?, p_asondate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
    Dim returnValue As DataSet = pr_b_CashBook(transaction, return_value, p_asondate, [error], debug, Nothing)
    Return returnValue
  End Function

End Class
