' Exposes a set of stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. Each full overload picks a Database from a connection string name, builds a
' stored-procedure command, and adds a return-value slot, the typed inputs with Nothing mapped to
' DBNull, an in/out @error text of up to 4000 characters, and a debug flag. It then runs the
' command either on its own or inside a caller's transaction, and copies the return value and
' @error back into the caller's ByRef arguments. The shorter overloads only fill in Nothing for
' the transaction and/or connection name and forward to the full one, so all the real work sits in
' one body per procedure.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
  
  #Region  "Case Methods "
  
    ''' <summary>
    ''' Full overload for the demand draft schedule summary. It takes an optional transaction and an
    ''' optional connection string name. return_value and [error] are ByRef, and they change only if
    ''' execution succeeds and the procedure sends back a non-NULL value.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDemandDraftScheduleSummary(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_fromdate as Nullable(Of DateTime), ByVal p_todate as Nullable(Of DateTime), ByVal p_banklistid as Nullable(Of Integer), ByVal p_ispayorder as Nullable(Of Boolean), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
      Dim db As Database = Nothing
      ' Nothing or an empty name both fall back to the configured default. For example, passing ""
      ' behaves exactly like the forwarding overloads, which pass Nothing.
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      ' The command must exist before any parameter is added, because every AddParameter call
      ' below attaches to it, in the order the procedure's parameter list is built.
      Dim dbCommand As DbCommand=db.GetStoredProcCommand("pr_x_r_GetDemandDraftScheduleSummary")

      ' A ReturnValue parameter is not sent to the server, so the incoming return_value is
      ' effectively ignored. The slot only receives the procedure's RETURN status after execution.
      db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  ' Each nullable input is either sent with its value or as DBNull. A missing date therefore
  ' reaches the procedure as SQL NULL rather than as a default DateTime.
  If p_fromdate.HasValue then
        db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
  Else
        db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_todate.HasValue then
        db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
  Else
        db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_banklistid.HasValue then
        db.AddParameter(dbCommand, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
  Else
        db.AddParameter(dbCommand, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_ispayorder.HasValue then
        db.AddParameter(dbCommand, "@p_IsPayOrder", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ispayorder)
  Else
        db.AddParameter(dbCommand, "@p_IsPayOrder", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If
        ' @error goes in with the caller's current text and comes back with whatever the procedure
        ' writes. The same variable carries both directions.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a Size. At most 4000 characters of the
        ' procedure's error text can come back.
        dbCommand.Parameters("@error").Size = 4000
  ' A debug value of Nothing is sent as NULL, leaving the procedure to apply its own handling for
  ' a missing flag.
  If debug.HasValue then
        db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
        db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

        Try
            ' The timeout is set inside the Try, so a failure reading the configured value still
            ' passes through the Finally cleanup.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction the library runs the command on a connection of its own. With
            ' one, the command joins the caller's connection and transaction, so it sees that
            ' transaction's uncommitted work and the commit stays under the caller's control.
            If transaction Is Nothing then
                ds = db.ExecuteDataSet(dbCommand)
        Else
                ds= db.ExecuteDataSet(dbCommand, transaction)
    End If

            ' The copy-back happens only after ExecuteDataSet has fully read the results, which is
            ' when output values are available. If the procedure returns 0, return_value becomes
            ' 0. A NULL leaves the caller's value untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            ' If the procedure leaves @error NULL, the caller's [error] keeps whatever it held
            ' before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error]  = db.GetParameterValue(dbCommand, "@error")

            ' The DataSet holds one table per result set the procedure produced, in the order they
            ' were returned.
            Return ds
        Catch ex As Exception
            ' Any failure is raised again to the caller. Because the copy-back lines above are
            ' skipped, return_value and [error] keep their pre-call values when an exception
            ' occurs.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller and must stay open for the rest of that
            ' transaction's commands.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
  End Function

  
    ''' <summary>
    ''' Simplest overload: it uses no transaction and the default connection, by forwarding Nothing
    ''' for both.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositClassification(ByRef return_value as Nullable(Of Integer), ByVal p_date as String, ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositClassification(Nothing,  return_value, p_date, p_orgelementid, [error], debug, Nothing)
  End Function
    ''' <summary>
    ''' Named-connection overload without a transaction. An empty name still falls back to the
    ''' default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositClassification(ByRef return_value as Nullable(Of Integer), ByVal p_date as String, ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
        Return pr_x_r_GetDepositClassification(Nothing,  return_value, p_date, p_orgelementid, [error], debug, connectionStringName)
  End Function
    ''' <summary>
    ''' Transaction overload. It uses the default connection string name, but execution goes through
    ''' the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositClassification(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_date as String, ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositClassification(transaction,  return_value, p_date, p_orgelementid, [error], debug, Nothing)
  End Function
    ''' <summary>
    ''' Full overload for the deposit classification procedure. Unlike its neighbours, its date
    ''' arrives as a String, not a nullable DateTime.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositClassification(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_date as String, ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
      Dim db As Database = Nothing
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand=db.GetStoredProcCommand("pr_x_r_GetDepositClassification")

      db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  ' Only Nothing becomes NULL here. An empty string is sent as an empty string, so callers wanting
  ' NULL must pass Nothing.
  If p_date IsNot Nothing then
        db.AddParameter(dbCommand, "@p_Date", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
  Else
        db.AddParameter(dbCommand, "@p_Date", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If
        ' The size is set after the parameter exists, which lets the lookup by name succeed. Input
        ' text longer than 20 characters is cut to 20 when sent.
        dbCommand.Parameters("@p_Date").Size = 20

  If p_orgelementid.HasValue then
        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
  Else
        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If
        ' Same in/out error channel as the other procedures, again sized to 4000 characters just
        ' below.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
  If debug.HasValue then
        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction choice is the same here as in every full overload: Nothing means a
            ' self-managed connection, otherwise the caller's connection is used.
            If transaction Is Nothing then
                ds = db.ExecuteDataSet(dbCommand)
        Else
                ds= db.ExecuteDataSet(dbCommand, transaction)
    End If

            ' The return value comes back as Object and is converted on assignment into the
            ' nullable integer.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error]  = db.GetParameterValue(dbCommand, "@error")

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule: the cleanup leaves a transaction-owned connection open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
  End Function

  
    ''' <summary>
    ''' Default-connection, no-transaction overload for the v2 classification. It forwards the
    ''' manual slab XML text unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositCls_v2(ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_manualslabxml as String, ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositCls_v2(Nothing,  return_value, p_date, p_manualslabxml, [error], debug, Nothing)
  End Function
    Public Shared Function pr_x_r_GetDepositCls_v2(ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_manualslabxml as String, ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
        Return pr_x_r_GetDepositCls_v2(Nothing,  return_value, p_date, p_manualslabxml, [error], debug, connectionStringName)
  End Function
    Public Shared Function pr_x_r_GetDepositCls_v2(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_manualslabxml as String, ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositCls_v2(transaction,  return_value, p_date, p_manualslabxml, [error], debug, Nothing)
  End Function
    ''' <summary>
    ''' Full overload for the v2 classification. It takes a nullable date plus a block of XML text
    ''' instead of an organisation element id.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositCls_v2(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_manualslabxml as String, ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
      Dim db As Database = Nothing
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand=db.GetStoredProcCommand("pr_x_r_GetDepositCls_v2")

      db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  ' With no date, NULL is sent, so the procedure receives NULL for the date rather than a
  ' caller-chosen value.
  If p_date.HasValue then
        db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
  Else
        db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' The XML is passed as plain ANSI text, not as an XML-typed parameter. Nothing becomes NULL,
  ' while an empty string is sent as-is.
  If p_manualslabxml IsNot Nothing then
        db.AddParameter(dbCommand, "@P_ManualSlabXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_manualslabxml)
  Else
        db.AddParameter(dbCommand, "@P_ManualSlabXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If
        ' The XML text is capped at 4000 characters. Anything longer is cut when sent, which can
        ' leave the procedure with incomplete XML, so callers must keep it within that length.
        dbCommand.Parameters("@P_ManualSlabXml").Size = 4000
        ' Both @P_ManualSlabXml and @error have their sizes set right after creation, because the
        ' lookup by name needs the parameter to be present.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
  If debug.HasValue then
        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Execution and copy-back follow the same path as the other full overloads.
            If transaction Is Nothing then
                ds = db.ExecuteDataSet(dbCommand)
        Else
                ds= db.ExecuteDataSet(dbCommand, transaction)
    End If

            ' The return value is read only after the DataSet is filled, so it reflects the
            ' procedure's final RETURN.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error]  = db.GetParameterValue(dbCommand, "@error")

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction was supplied, the connection stays open for the caller's further
            ' work.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
  End Function

  
    ''' <summary>
    ''' Default-connection, no-transaction overload for the deposit insurance procedure. All four
    ''' inputs pass through unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositInsurance(ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByVal p_isdetail as Nullable(Of Boolean), ByVal p_issupplementary as Nullable(Of Boolean), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositInsurance(Nothing,  return_value, p_date, p_orgelementid, p_isdetail, p_issupplementary, [error], debug, Nothing)
  End Function
    Public Shared Function pr_x_r_GetDepositInsurance(ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByVal p_isdetail as Nullable(Of Boolean), ByVal p_issupplementary as Nullable(Of Boolean), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
        Return pr_x_r_GetDepositInsurance(Nothing,  return_value, p_date, p_orgelementid, p_isdetail, p_issupplementary, [error], debug, connectionStringName)
  End Function
    Public Shared Function pr_x_r_GetDepositInsurance(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByVal p_isdetail as Nullable(Of Boolean), ByVal p_issupplementary as Nullable(Of Boolean), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositInsurance(transaction,  return_value, p_date, p_orgelementid, p_isdetail, p_issupplementary, [error], debug, Nothing)
  End Function
    ''' <summary>
    ''' Full overload for deposit insurance. Two nullable Boolean switches select the variant:
    ''' p_isdetail and p_issupplementary.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositInsurance(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByVal p_isdetail as Nullable(Of Boolean), ByVal p_issupplementary as Nullable(Of Boolean), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
      Dim db As Database = Nothing
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand=db.GetStoredProcCommand("pr_x_r_GetDepositInsurance")

      ' As elsewhere, the return slot's initial value is not sent, and only its result after
      ' execution matters.
      db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  If p_date.HasValue then
        db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
  Else
        db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_orgelementid.HasValue then
        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
  Else
        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' Each Boolean switch has three possible states: True, False, or NULL when the caller passes
  ' Nothing.
  If p_isdetail.HasValue then
        db.AddParameter(dbCommand, "@p_IsDetail", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isdetail)
  Else
        db.AddParameter(dbCommand, "@p_IsDetail", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' p_issupplementary follows the same rule: Nothing becomes NULL, otherwise the Boolean value is
  ' sent.
  If p_issupplementary.HasValue then
        db.AddParameter(dbCommand, "@p_IsSupplementary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_issupplementary)
  Else
        db.AddParameter(dbCommand, "@p_IsSupplementary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
  ' This procedure's flag is named @Debug. The parameter names added here must match those the
  ' procedure declares.
  If debug.HasValue then
        db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
        db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the command runs on a connection the library opens itself.
            If transaction Is Nothing then
                ds = db.ExecuteDataSet(dbCommand)
        Else
                ds= db.ExecuteDataSet(dbCommand, transaction)
    End If

            ' If the procedure returns, say, 1, return_value becomes 1, and the caller inspects it
            ' after the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error]  = db.GetParameterValue(dbCommand, "@error")

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The same rule keeps a transaction's connection open: only a self-managed connection
            ' is closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
  End Function

  
    ''' <summary>
    ''' Default-connection, no-transaction overload for the maturity pattern. The account type code
    ''' comes first, ahead of the date.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositMaturityPattern(ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositMaturityPattern(Nothing,  return_value, p_accounttypecode, p_date, p_orgelementid, [error], debug, Nothing)
  End Function
    Public Shared Function pr_x_r_GetDepositMaturityPattern(ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
        Return pr_x_r_GetDepositMaturityPattern(Nothing,  return_value, p_accounttypecode, p_date, p_orgelementid, [error], debug, connectionStringName)
  End Function
    Public Shared Function pr_x_r_GetDepositMaturityPattern(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositMaturityPattern(transaction,  return_value, p_accounttypecode, p_date, p_orgelementid, [error], debug, Nothing)
  End Function
    ''' <summary>
    ''' Full overload for the maturity pattern. It sends the account type code, date and
    ''' organisation element id, each as NULL when Nothing.
    ''' </summary>
    Public Shared Function pr_x_r_GetDepositMaturityPattern(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
      Dim db As Database = Nothing
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand=db.GetStoredProcCommand("pr_x_r_GetDepositMaturityPattern")

      db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  ' A missing account type code reaches the procedure as NULL, not as 0.
  If p_accounttypecode.HasValue then
        db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
  Else
        db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_date.HasValue then
        db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
  Else
        db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_orgelementid.HasValue then
        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
  Else
        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If
        ' The error text round-trips through the same ByRef variable, capped at 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
  If debug.HasValue then
        db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
        db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction choice decides both the connection used and who owns its cleanup.
            If transaction Is Nothing then
                ds = db.ExecuteDataSet(dbCommand)
        Else
                ds= db.ExecuteDataSet(dbCommand, transaction)
    End If

            ' Outputs are copied back only on success, and only when non-NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error]  = db.GetParameterValue(dbCommand, "@error")

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup leaves the caller's transaction connection open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
  End Function

  
    ''' <summary>
    ''' Overload for the maturity pattern details with no transaction and the default connection,
    ''' forwarding Nothing for both.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositMaturityPatternDetails(ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositMaturityPatternDetails(Nothing,  return_value, p_accounttypecode, p_date, p_orgelementid, [error], debug, Nothing)
  End Function
    ''' <summary>
    ''' Forwards with no transaction, using the given connection string name. An empty name still
    ''' means the default.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositMaturityPatternDetails(ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean),byVal connectionStringName As String) As DataSet
        Return pr_x_r_GetDepositMaturityPatternDetails(Nothing,  return_value, p_accounttypecode, p_date, p_orgelementid, [error], debug, connectionStringName)
  End Function
    ''' <summary>
    ''' Forwards the caller's transaction with Nothing for the connection string name, so the
    ''' default name is used.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositMaturityPatternDetails(ByVal transaction As DbTransaction , ByRef return_value as Nullable(Of Integer), ByVal p_accounttypecode as Nullable(Of Integer), ByVal p_date as Nullable(Of DateTime), ByVal p_orgelementid as Nullable(Of Integer), ByRef [error] as String, ByVal debug as Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetDepositMaturityPatternDetails(transaction,  return_value, p_accounttypecode, p_date, p_orgelementid, [error], debug, Nothing)
  End Function
  
 #End Region
 
End Class
