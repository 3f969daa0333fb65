' Runs loan-related stored procedures through the Enterprise Library data block and returns each
' procedure's result sets as a DataSet. Most procedures have several shared overloads. The shorter
' ones fill in Nothing for the transaction, the connection string name, or both, and pass
' everything to the overload that takes both. That overload picks the database, binds the typed
' parameters, and runs the command. It then copies the return code and the @error text back
' through ByRef arguments. A connection is closed afterward only when no transaction was supplied,
' so a caller's transaction keeps its connection across several calls.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_p_GetLoanDocumentRate"

    ''' <summary>
    ''' Full form for pr_p_GetLoanDocumentRate, with no shorter overloads. Pass Nothing for
    ''' transaction to let the method open and close its own connection. Pass Nothing or an empty
    ''' name to use the configured default database.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanDocumentRate(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_committeeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

          ' An empty string counts the same as Nothing, so only a non-empty name overrides
          ' ConfigManager.ConnectionStringName.
          If String.IsNullOrEmpty(connectionStringName) Then
              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
          End If


          ' The procedure name is fixed here and must match the database object exactly.
          ' Parameters are then added by name, so the order of the AddParameter calls does not
          ' have to follow the procedure's declaration order.
          Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanDocumentRate")

          ' A ReturnValue parameter ignores the value it is given. return_value is passed only to
          ' satisfy the signature, and its real result is read back after execution.
          db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

          ' When a Nullable argument has no value, DBNull.Value is sent so the procedure receives
          ' SQL NULL. A boxed Nothing is not used. The same pattern repeats for every optional
          ' input below.
          If p_loancaseid.HasValue Then
              db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
          Else
              db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          If p_committeeid.HasValue Then
              db.AddParameter(command, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
          Else
              db.AddParameter(command, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          ' @error is InputOutput, so the caller's current text goes in and the procedure's
          ' message comes back out through the same ByRef argument.
          db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
          ' A variable-length output parameter needs an explicit size for the provider to allocate
          ' a buffer. A message longer than 4000 characters would not come back whole.
          command.Parameters("@error").Size = 4000

          ' This procedure's flag is bound as @Debug. The other procedures in this file use
          ' @debug.
          If debug.HasValue Then
              db.AddParameter(command, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
          Else
              db.AddParameter(command, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          Try
              ' The timeout comes from configuration and is set before execution, so every call
              ' through this method uses the same limit.
              command.CommandTimeout = ConfigManager.CommandTimeOut
              Dim retDataSetValue As DataSet
              ' Without a transaction, the database runs the command on a connection it obtains
              ' itself. With one, the command runs on the transaction's connection so it joins the
              ' caller's unit of work.
              If transaction Is Nothing Then
                  retDataSetValue = db.ExecuteDataSet(command)
              Else
                  retDataSetValue = db.ExecuteDataSet(command, transaction)
              End If

              ' The output values are read only after ExecuteDataSet returns, because the provider
              ' fills them once the command finishes. If the procedure returned NULL, the caller's
              ' original return_value is left unchanged. For example, a return of 0 sets
              ' return_value to 0.
              If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                  ' The boxed Int32 unboxes directly into Int32?.
                  return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
              End If

              ' A NULL @error keeps whatever text the caller passed in. A non-NULL value replaces
              ' it.
              If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                  [error] = CStr(db.GetParameterValue(command, "@error"))
              End If
              Return retDataSetValue
          Catch ex As Exception
              Throw ex
          Finally
              ' The connection is closed only when this method chose it. Closing a connection that
              ' belongs to a caller's transaction would end that transaction's use of it for later
              ' commands.
              If transaction Is Nothing Then
                  ' The null and state checks avoid closing something that was never opened or has
                  ' already been closed.
                  If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                      command.Connection.Close()
                  End If
              End If
          End Try

  End Function


#End Region
#Region "pr_p_GetLoanPurpose"

    ''' <summary>
    ''' Runs pr_p_GetLoanPurpose outside any transaction against the configured default database.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurpose(ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurpose(Nothing, return_value, [error], debug, Nothing)
          Return results

  End Function
    ''' <summary>
    ''' Same as the default form, but uses the named connection string. A Nothing or empty name
    ''' still falls back to the configured default.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurpose(ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurpose(Nothing, return_value, [error], debug, connectionStringName)
          Return results

  End Function


    ''' <summary>
    ''' Joins the caller's transaction and leaves its connection open afterward.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurpose(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurpose(transaction, return_value, [error], debug, Nothing)
          Return results

  End Function
    Public Shared Function  pr_p_GetLoanPurpose(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

          If String.IsNullOrEmpty(connectionStringName) Then
              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
          End If


          Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanPurpose")

          ' Added first so the return code is bound by name alongside the other parameters. Its
          ' incoming value is ignored, as with any ReturnValue parameter.
          db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
          db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
          ' Sized to 4000 for the same reason as the other @error parameters, so the output buffer
          ' can hold the message.
          command.Parameters("@error").Size = 4000

          ' A debug argument without a value becomes NULL, which leaves the procedure to apply its
          ' own default for @debug.
          If debug.HasValue Then
              db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
          Else
              db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          ' Timeout, execution, read-back and cleanup follow the same order as in
          ' pr_p_GetLoanDocumentRate, so a change to that pattern should be made in every
          ' procedure.
          Try
              command.CommandTimeout = ConfigManager.CommandTimeOut
              Dim retDataSetValue As DataSet
              If transaction Is Nothing Then
                  retDataSetValue = db.ExecuteDataSet(command)
              Else
                  retDataSetValue = db.ExecuteDataSet(command, transaction)
              End If

              ' Read-back happens only after execution, and a NULL leaves the ByRef value as the
              ' caller supplied it.
              If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                  return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
              End If

              If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                  [error] = CStr(db.GetParameterValue(command, "@error"))
              End If
              Return retDataSetValue
          Catch ex As Exception
              Throw ex
          Finally
              ' With a supplied transaction the connection stays open, because the caller still
              ' needs it to commit or roll back.
              If transaction Is Nothing Then
                  If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                      command.Connection.Close()
                  End If
              End If
          End Try

  End Function


#End Region
#Region "pr_p_GetLoanPurposeId"

    ''' <summary>
    ''' Runs pr_p_GetLoanPurposeId with no transaction on the default database. A missing
    ''' schemepurposeid is sent as NULL.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeId(ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurposeId(Nothing, return_value, schemepurposeid, [error], debug, Nothing)
          Return results

  End Function
    ''' <summary>
    ''' Uses the named connection outside a transaction. A Nothing or empty name falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeId(ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurposeId(Nothing, return_value, schemepurposeid, [error], debug, connectionStringName)
          Return results

  End Function


    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeId(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurposeId(transaction, return_value, schemepurposeid, [error], debug, Nothing)
          Return results

  End Function
    Public Shared Function  pr_p_GetLoanPurposeId(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

          If String.IsNullOrEmpty(connectionStringName) Then
              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
          End If


          Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanPurposeId")

          db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

          ' Parameter names are sent as written here, such as @schemePurposeId, and are matched
          ' against the procedure's own parameter names.
          If schemepurposeid.HasValue Then
              db.AddParameter(command, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
          Else
              db.AddParameter(command, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          ' The caller's error text is sent in and may be replaced by the procedure's message, up
          ' to 4000 characters.
          db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
          command.Parameters("@error").Size = 4000

          If debug.HasValue Then
              db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
          Else
              db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          Try
              command.CommandTimeout = ConfigManager.CommandTimeOut
              Dim retDataSetValue As DataSet
              If transaction Is Nothing Then
                  retDataSetValue = db.ExecuteDataSet(command)
              Else
                  retDataSetValue = db.ExecuteDataSet(command, transaction)
              End If

              ' A NULL return code leaves the caller's value untouched, so a caller cannot tell
              ' "no return code" from "unchanged" unless it starts from a known value.
              If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                  return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
              End If

              If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                  [error] = CStr(db.GetParameterValue(command, "@error"))
              End If
              Return retDataSetValue
          Catch ex As Exception
              Throw ex
          Finally
              ' The connection is closed here only when this method opened it, with no transaction
              ' involved.
              If transaction Is Nothing Then
                  If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                      command.Connection.Close()
                  End If
              End If
          End Try

  End Function


#End Region
#Region "pr_p_GetLoanPurposeName"

    ''' <summary>
    ''' Runs pr_p_GetLoanPurposeName outside a transaction on the default database, with the same
    ''' inputs as pr_p_GetLoanPurposeId.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeName(ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurposeName(Nothing, return_value, schemepurposeid, [error], debug, Nothing)
          Return results

  End Function
    ''' <summary>
    ''' Uses the named connection string. An empty name behaves like Nothing.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeName(ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurposeName(Nothing, return_value, schemepurposeid, [error], debug, connectionStringName)
          Return results

  End Function


    ''' <summary>
    ''' Runs inside the caller's transaction, whose connection stays open after the call.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeName(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanPurposeName(transaction, return_value, schemepurposeid, [error], debug, Nothing)
          Return results

  End Function
    ''' <summary>
    ''' Full form for pr_p_GetLoanPurposeName. It is bound and executed exactly like
    ''' pr_p_GetLoanPurposeId, differing only in the procedure it names.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanPurposeName(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), schemepurposeid As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

          If String.IsNullOrEmpty(connectionStringName) Then
              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
          End If


          Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanPurposeName")

          db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

          ' An absent schemepurposeid is sent as SQL NULL, not as zero, so the procedure can tell
          ' the two apart.
          If schemepurposeid.HasValue Then
              db.AddParameter(command, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
          Else
              db.AddParameter(command, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
          command.Parameters("@error").Size = 4000

          If debug.HasValue Then
              db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
          Else
              db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
          End If

          Try
              command.CommandTimeout = ConfigManager.CommandTimeOut
              Dim retDataSetValue As DataSet
              If transaction Is Nothing Then
                  retDataSetValue = db.ExecuteDataSet(command)
              Else
                  retDataSetValue = db.ExecuteDataSet(command, transaction)
              End If

              ' The return code is copied back only when it is not NULL, after the DataSet has
              ' been filled.
              If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                  return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
              End If

              If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                  [error] = CStr(db.GetParameterValue(command, "@error"))
              End If
              Return retDataSetValue
          Catch ex As Exception
              Throw ex
          Finally
              ' The finally block runs even when execution fails, so a connection this method
              ' opened is closed on error as well.
              If transaction Is Nothing Then
                  If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                      command.Connection.Close()
                  End If
              End If
          End Try

  End Function


#End Region
#Region "pr_p_GetLoanReportData"

    ''' <summary>
    ''' Report query with optional filters on organisation, scheme, case, applicant, date, tenor and
    ''' amount ranges, and status. Each filter left without a value is passed on as Nothing, and no
    ''' transaction is used.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanReportData(ByRef return_value As Nullable(Of Int32), p_hoid As Nullable(Of Int32), p_zoneid As Nullable(Of Int32), p_branchid As Nullable(Of Int32), p_schemeid As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_applicantid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromtenor As Nullable(Of Int32), p_totenor As Nullable(Of Int32), p_fromamount As Nullable(Of Decimal), p_toamount As Nullable(Of Decimal), p_fromapplicant As Nullable(Of Int32), p_loancasestatus As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanReportData(Nothing, return_value, p_hoid, p_zoneid, p_branchid, p_schemeid, p_schemepurposeid, p_loancaseid, _
              p_applicantid, p_fromdate, p_todate, p_fromtenor, p_totenor, p_fromamount, p_toamount, p_fromapplicant, p_loancasestatus, [error], debug, Nothing)
          Return results

  End Function
    ''' <summary>
    ''' Same filters as the default form, but run against the named connection string outside a
    ''' transaction.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanReportData(ByRef return_value As Nullable(Of Int32), p_hoid As Nullable(Of Int32), p_zoneid As Nullable(Of Int32), p_branchid As Nullable(Of Int32), p_schemeid As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_applicantid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromtenor As Nullable(Of Int32), p_totenor As Nullable(Of Int32), p_fromamount As Nullable(Of Decimal), p_toamount As Nullable(Of Decimal), p_fromapplicant As Nullable(Of Int32), p_loancasestatus As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanReportData(Nothing, return_value, p_hoid, p_zoneid, p_branchid, p_schemeid, p_schemepurposeid, p_loancaseid, _
              p_applicantid, p_fromdate, p_todate, p_fromtenor, p_totenor, p_fromamount, p_toamount, p_fromapplicant, p_loancasestatus, [error], debug, connectionStringName)
          Return results

  End Function


    ''' <summary>
    ''' Same filters, run inside the caller's transaction. Passing Nothing for the connection name
    ''' leaves the choice of database to the full overload.
    ''' </summary>
    Public Shared Function  pr_p_GetLoanReportData(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_hoid As Nullable(Of Int32), p_zoneid As Nullable(Of Int32), p_branchid As Nullable(Of Int32), p_schemeid As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_applicantid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromtenor As Nullable(Of Int32), p_totenor As Nullable(Of Int32), p_fromamount As Nullable(Of Decimal), p_toamount As Nullable(Of Decimal), p_fromapplicant As Nullable(Of Int32), p_loancasestatus As Nullable(Of Int32), ByRef [error] As [String], debug As Nullable(Of Boolean)) As System.Data.DataSet

          Dim results As DataSet = 
          SqlStoredProcedureExecutor.pr_p_GetLoanReportData(transaction, return_value, p_hoid, p_zoneid, p_branchid, p_schemeid, p_schemepurposeid, p_loancaseid, _
              p_applicantid, p_fromdate, p_todate, p_fromtenor, p_totenor, p_fromamount, p_toamount, p_fromapplicant, p_loancasestatus, [error], debug, Nothing)
          Return results

  End Function
    
#End Region

End Class
