' Runs a family of stored procedures that return report item values and balance confirmation
' certificates as DataSets, using the Enterprise Library data block. For each procedure, shorter
' overloads fill in Nothing for the transaction and/or the connection string name and forward to a
' full overload. They pass their ByRef outputs straight through, so results reach the original
' caller. The full overload resolves a Database, builds the command with each empty Nullable input
' mapped to DBNull, and executes it alone or inside the caller's transaction. It then copies the
' return value and text outputs back into the ByRef arguments and closes the connection only when
' no transaction was given. The only shared inputs are the default connection string name and
' command timeout read from ConfigManager.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
#Region "GetOrgElement Functions"

       ''' <summary>
       ''' Runs pr_ms_ReportItemsValueWithReportdate and returns every result set it produces in one
       ''' DataSet. return_value, return_query and [error] are both read and written: their values
       ''' go in as parameters and, after a successful run, are overwritten with what the procedure
       ''' hands back unless that is NULL. Passing Nothing for transaction runs the call on its own;
       ''' passing a transaction enlists the call in it and leaves its connection open for the
       ''' caller.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValueWithReportdate(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

           ' A null or empty connectionStringName both select the default name from ConfigManager,
           ' so callers that do not care about the target database can pass either; any other
           ' value must name a connection the Enterprise Library configuration knows.
           Dim db As Database = Nothing
           If [String].IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' GetStoredProcCommand marks the command as a stored procedure call, so every input
           ' below is bound by parameter name rather than spliced into SQL text.
           Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_ReportItemsValueWithReportdate")
           ' For a ReturnValue parameter the value supplied here is not sent to the server; the
           ' slot only receives the procedure's integer RETURN result, which is read back after
           ' execution.
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' Each Nullable input without a value is sent as DBNull.Value so the procedure receives
           ' SQL NULL for it; for example p_mainreportid = Nothing arrives as @p_mainReportId
           ' NULL, while p_mainreportid = 12 arrives as 12. The same pattern repeats for every
           ' optional input below.
           If p_mainreportid Is Nothing Then
               db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mainreportid)
           End If

           If p_dateupto Is Nothing Then
               db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
           End If

           If p_orgelementid Is Nothing Then
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
           End If

           If p_showrecord Is Nothing Then
               db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
           End If
           ' Return_Query goes in carrying the caller's current text and comes back with the
           ' procedure's reply, so whatever the caller held before the call is what the procedure
           ' first sees.
           db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
           ' Setting Size to 4000 gives the output room independent of the length of the text
           ' passed in; a returned text longer than 4000 characters comes back cut to its first
           ' 4000.
           command.Parameters("@Return_Query").Size = 4000
           ' [error] travels the same way as Return_Query: in with the caller's text, out with the
           ' procedure's, within the same 4000-character limit set next.
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           command.Parameters("@error").Size = 4000


           ' The debug flag follows the same Nothing-to-NULL rule as the report inputs; how the
           ' flag changes the procedure's behaviour is decided inside the procedure.
           If debug Is Nothing Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               ' The timeout comes from ConfigManager for every call in this file, so long-running
               ' reports are limited by that one configured value rather than by a per-procedure
               ' setting.
               command.CommandTimeout = ConfigManager.CommandTimeOut
               Dim result As DataSet
               ' Without a transaction ExecuteDataSet manages the connection itself; with one, the
               ' command runs on the transaction's connection, so it sees and joins the caller's
               ' uncommitted work.
               If transaction Is Nothing Then
                   result = db.ExecuteDataSet(command)
               Else
                   result = db.ExecuteDataSet(command, transaction)
               End If
               ' Outputs are copied back only after ExecuteDataSet returns without throwing, so on
               ' failure the caller's ByRef variables keep what they held before the call. A NULL
               ' from the procedure is also skipped, leaving the earlier value in place; for
               ' example, if [error] went in as an empty string and the procedure leaves @error
               ' NULL, the caller still sees the empty string.
               If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
               End If
               If (Not IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                   return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
               End If
               If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               ' The DataSet holds one DataTable per result set, in the order the procedure emits
               ' them.
               Return result

           Catch ex As Exception

               Throw ex

           Finally

               ' The connection is closed here only when this method was not given a transaction;
               ' a transaction's connection belongs to the caller, and closing it would cut off
               ' work the caller still intends to commit or roll back.
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                       command.Connection.Close()
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' Shortest overload: it supplies Nothing for both the transaction and the connection string
       ''' name, so the call runs on its own against the default database. Because return_value,
       ''' return_query and [error] are passed ByRef down the chain, the full overload's writes land
       ''' in this caller's variables.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodic(ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), p_periodictype As String, _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_ReportItemsValuesPeriodic(Nothing, return_value, p_mainreportid, p_dateupto, p_periodictype, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
           Return Result
       End Function

       ''' <summary>
       ''' Runs on a named connection without a transaction; an empty or Nothing name still falls
       ''' back to the default from ConfigManager.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodic(ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), p_periodictype As String, _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_ReportItemsValuesPeriodic(Nothing, return_value, p_mainreportid, p_dateupto, p_periodictype, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
           Return Result
       End Function

       ''' <summary>
       ''' Enlists the call in the given transaction while creating the Database from the default
       ''' connection string name; the command itself executes on the transaction's connection.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodic(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), p_periodictype As String, _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_ReportItemsValuesPeriodic(transaction, return_value, p_mainreportid, p_dateupto, p_periodictype, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
           Return Result
       End Function


       ''' <summary>
       ''' Full overload for pr_ms_ReportItemsValuesPeriodic: the same build, execute and copy-back
       ''' flow as pr_ms_ReportItemsValueWithReportdate, with one extra text input, the periodic
       ''' type, placed between the date and the org element id.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodic(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), p_periodictype As String, _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

           Dim db As Database = Nothing
           If [String].IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_ReportItemsValuesPeriodic")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           If p_mainreportid Is Nothing Then
               db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mainreportid)
           End If

           If p_dateupto Is Nothing Then
               db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
           End If

           ' Only Nothing is turned into SQL NULL here; an empty string is not Nothing, so it is
           ' sent as an empty string rather than NULL.
           If p_periodictype Is Nothing Then
               db.AddParameter(command, "@p_periodicType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_periodicType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_periodictype)
           End If
           ' The size is set after either branch, so it applies in the NULL case too; a longer
           ' value is cut to five characters before sending, so a seven-character "ABCDEFG" would
           ' arrive as "ABCDE".
           command.Parameters("@p_periodicType").Size = 5

           If p_orgelementid Is Nothing Then
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
           End If

           If p_showrecord Is Nothing Then
               db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
           End If
           ' Both text outputs are sized to 4000 after being added, so the procedure's reply is
           ' not bounded by the length of the text the caller passed in.
           db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
           command.Parameters("@Return_Query").Size = 4000
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           command.Parameters("@error").Size = 4000


           If debug Is Nothing Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               command.CommandTimeout = ConfigManager.CommandTimeOut
               Dim result As DataSet
               ' Choosing the ExecuteDataSet overload by transaction is what keeps this call
               ' inside or outside the caller's unit of work; the rest of the method is identical
               ' in both cases.
               If transaction Is Nothing Then
                   result = db.ExecuteDataSet(command)
               Else
                   result = db.ExecuteDataSet(command, transaction)
               End If
               ' CType unboxes the Int32 the provider returns into Nullable(Of Integer); the
               ' DBNull check ahead of it is required because DBNull cannot be converted to that
               ' type.
               If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
               End If
               If (Not IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                   return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
               End If
               If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return result

           Catch ex As Exception

               Throw ex

           Finally

               ' The IsNot Nothing test guards against a command that never had a connection
               ' assigned, for example when execution failed early; only then is State read.
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                       command.Connection.Close()
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' LRCoop overload group: the same inputs as the periodic procedure minus the periodic type;
       ''' this overload runs without a transaction on the default connection.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodicLRCoop(ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_ReportItemsValuesPeriodicLRCoop(Nothing, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
           Return Result
       End Function

       ''' <summary>
       ''' Runs on the named connection without a transaction, falling back to the default name when
       ''' it is empty or Nothing.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodicLRCoop(ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_ReportItemsValuesPeriodicLRCoop(Nothing, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
           Return Result
       End Function

       ''' <summary>
       ''' Runs inside the caller's transaction using the default connection string name; the
       ''' outputs still flow back through the ByRef chain.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodicLRCoop(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_ReportItemsValuesPeriodicLRCoop(transaction, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
           Return Result
       End Function


       ''' <summary>
       ''' Full overload for pr_ms_ReportItemsValuesPeriodicLRCoop; it builds exactly the parameter
       ''' list of pr_ms_ReportItemsValueWithReportdate and differs only in the procedure it names.
       ''' </summary>
       Public Shared Function pr_ms_ReportItemsValuesPeriodicLRCoop(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_mainreportid As System.Nullable(Of Integer), p_dateupto As System.Nullable(Of DateTime), _
        p_orgelementid As System.Nullable(Of Integer), p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

           Dim db As Database = Nothing
           If [String].IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_ReportItemsValuesPeriodicLRCoop")
           ' As in the other full overloads, the supplied return_value is ignored on the way in
           ' and is only filled from the procedure's RETURN.
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           If p_mainreportid Is Nothing Then
               db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mainreportid)
           End If

           If p_dateupto Is Nothing Then
               db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
           End If

           If p_orgelementid Is Nothing Then
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
           End If

           If p_showrecord Is Nothing Then
               db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
           End If
           ' Return_Query and error again start from the caller's text and are widened to 4000 so
           ' the reply can be longer than what was sent.
           db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
           command.Parameters("@Return_Query").Size = 4000
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           command.Parameters("@error").Size = 4000


           If debug Is Nothing Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               command.CommandTimeout = ConfigManager.CommandTimeOut
               Dim result As DataSet
               ' With no transaction the call stands alone; with one, its effects become visible
               ' to others only when the caller commits.
               If transaction Is Nothing Then
                   result = db.ExecuteDataSet(command)
               Else
                   result = db.ExecuteDataSet(command, transaction)
               End If
               ' Each of the three outputs is checked for DBNull separately, so a NULL in one does
               ' not stop the others from being copied back.
               If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
               End If
               If (Not IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                   return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
               End If
               If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return result

           Catch ex As Exception

               Throw ex

           Finally

               ' Closing is skipped for transactional calls so the caller can keep issuing
               ' commands on the same connection before ending the transaction.
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                       command.Connection.Close()
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' Deposit certificate group: it takes an org element, a date and an account head, and,
       ''' unlike the report procedures, has no Return_Query output, so only return_value and
       ''' [error] come back to the caller.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
           Return Result
       End Function

       ''' <summary>
       ''' Same call on a named connection without a transaction; an empty name still selects the
       ''' ConfigManager default.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, connectionStringName)
           Return Result
       End Function

       ''' <summary>
       ''' Same call inside the caller's transaction, using the default connection string name to
       ''' create the Database.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(transaction, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
           Return Result
       End Function


       ''' <summary>
       ''' Full overload for pr_ms_r_GetBalanceConfirmationCertificatesForDeposits, following the
       ''' same resolve, bind, execute and copy-back sequence as the report procedures with a
       ''' shorter parameter list.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForDeposits(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

           Dim db As Database = Nothing
           If [String].IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetBalanceConfirmationCertificatesForDeposits")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           If p_orgelementid Is Nothing Then
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
           End If

           ' p_date = Nothing is sent as SQL NULL for @p_Date; any value present is sent as a
           ' DateTime.
           If p_date Is Nothing Then
               db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
           End If

           ' p_accounthead follows the same rule: Nothing becomes NULL, any integer is sent
           ' unchanged.
           If p_accounthead Is Nothing Then
               db.AddParameter(command, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
           End If
           ' [error] is the only text output of this procedure; it goes in with the caller's
           ' current text.
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           ' As elsewhere, the 4000 size lets the reply exceed the length of the text passed in
           ' and cuts anything longer than 4000 characters.
           command.Parameters("@error").Size = 4000

           ' The debug parameter of this procedure is bound under the lower-case name @debug,
           ' spelled as the binding expects for this call.
           If debug Is Nothing Then
               db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           Else
               db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               command.CommandTimeout = ConfigManager.CommandTimeOut
               Dim result As DataSet
               If transaction Is Nothing Then
                   result = db.ExecuteDataSet(command)
               Else
                   result = db.ExecuteDataSet(command, transaction)
               End If
               ' The return value is copied only when the procedure supplied a non-NULL value and
               ' execution did not throw.
               If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
               End If
               ' With no Return_Query here, [error] is the last output copied back before the
               ' DataSet is returned.
               If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return result

           Catch ex As Exception

               Throw ex

           Finally

               ' A transactional call leaves its connection open, since the transaction still
               ' needs it until the caller ends it.
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                       command.Connection.Close()
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' Loans and advances certificate group: the same inputs and outputs as the deposits group;
       ''' this overload runs alone on the default connection.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
           Return Result
       End Function

       ''' <summary>
       ''' Runs on the named connection without a transaction; Nothing or an empty name selects the
       ''' default.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, connectionStringName)
           Return Result
       End Function

       ''' <summary>
       ''' Runs inside the caller's transaction with the default connection string name.
       ''' </summary>
       Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_date As System.Nullable(Of DateTime), p_accounthead As System.Nullable(Of Integer), _
        ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
           ' Forwards the transaction and Nothing for the connection string name, so the Database
           ' is created from the ConfigManager default while the command follows the transaction's
           ' connection.
           Dim Result As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances(transaction, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
           Return Result
       End Function


#End Region

   End Class
