' Wraps several report stored procedures so callers can run each one by name and get back a
' DataSet, using the Enterprise Library Data Access block. Each procedure has a set of overloads
' that differ only in whether a transaction and a connection string name are supplied, and every
' shorter overload forwards to the longest one with Nothing in the missing slots. The longest
' overload picks a Database, builds a stored-procedure command, adds parameters with nullable
' inputs mapped to DBNull, and runs ExecuteDataSet either standalone or inside the caller's
' transaction. After execution it copies the return value and the text output parameters back into
' the caller's ByRef arguments, then closes the command's connection only when no transaction was
' passed in.
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
Public Shared Function pr_l_getPurchaseDateReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim db As Database

       ' An empty or Nothing name falls back to the configured default. For example, passing ""
       ' and passing Nothing both open the database named by ConfigManager.ConnectionStringName,
       ' so the default cannot be overridden with an empty string.
       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If
       ' The command type is stored procedure, so the name must match the database object exactly,
       ' and each parameter added below is sent under the name given here.
       Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getPurchaseDateReport")
       ' A ReturnValue parameter receives the procedure's RETURN code. Whatever return_value holds
       ' on entry is only a placeholder and is replaced after execution unless the result comes
       ' back as DBNull.
       db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           
       ' A Nullable with no value cannot be sent as-is, so each optional input becomes
       ' DBNull.Value, which the procedure sees as SQL NULL. For example, p_fromdate = Nothing
       ' sends @p_fromDate as NULL, while a set date is sent as DateTime.
       If p_fromdate.HasValue Then
           db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
       Else
           db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       If p_todate.HasValue Then
           db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
       Else
           db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' @error goes in as InputOutput, so the caller's current [error] text is sent to the
       ' procedure and may be overwritten on return.
       db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
       ' For variable-length output the buffer size must be set, otherwise it would be inferred
       ' from the input value and a longer message coming back could be cut to that length. 4000
       ' caps the text the caller can receive.
       dbCommand.Parameters("@error").Size = 4000
       ' Debug is sent as a Boolean flag, or as NULL when the caller leaves it unset, so the
       ' procedure's own handling of NULL decides the behaviour.
       If debug.HasValue Then
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       Try
           ' The timeout comes from configuration and is applied per command, so every call in
           ' this class shares the same limit.
           dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
           ' With no transaction, ExecuteDataSet manages its own connection. With a transaction,
           ' the command runs on that transaction's connection so its work commits or rolls back
           ' with the caller's other statements.
           Dim dataSetValue As DataSet = If(transaction Is Nothing, db.ExecuteDataSet(dbCommand), db.ExecuteDataSet(dbCommand, transaction))
           ' Output and return values are read only after ExecuteDataSet has consumed every result
           ' set, because the provider fills them in only then. A DBNull result leaves the
           ' caller's ByRef value unchanged.
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
               return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
           End If
           ' If the procedure leaves @error NULL, [error] keeps the text the caller passed in
           ' rather than being cleared.
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
               [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
           End If
           Return dataSetValue
       Catch e As Exception
           Throw e
       Finally
           ' The connection is closed only when this method owns it. A connection tied to a
           ' caller's transaction must stay open so the caller can continue and then commit or
           ' roll back.
           If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
               dbCommand.Connection.Close()
           End If
       End Try
   End Function

   ''' <summary>
   ''' Shortest form: no transaction and default connection, forwarding Nothing for both to the full
   ''' overload.
   ''' </summary>
   Public Shared Function pr_ms_CrrSlr(ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_periodictype As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_CrrSlr(Nothing, return_value, p_dateupto, p_periodictype, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   ''' <summary>
   ''' Runs on a named connection without a transaction. A Nothing or empty name still falls back to
   ''' the configured default.
   ''' </summary>
   Public Shared Function pr_ms_CrrSlr(ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_periodictype As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim returnValue As DataSet = pr_ms_CrrSlr(Nothing, return_value, p_dateupto, p_periodictype, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
       Return returnValue
   End Function

   ''' <summary>
   ''' Joins the caller's transaction using the default connection string. The caller keeps
   ''' ownership of the transaction and its connection.
   ''' </summary>
   Public Shared Function pr_ms_CrrSlr(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_periodictype As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_CrrSlr(transaction, return_value, p_dateupto, p_periodictype, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   Public Shared Function pr_ms_CrrSlr(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_periodictype As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim db As Database

       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If
       Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_CrrSlr")
       db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           
       If p_dateupto.HasValue Then
           db.AddParameter(dbCommand, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
       Else
           db.AddParameter(dbCommand, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' Strings are reference types, so the check is for Nothing rather than HasValue. An empty
       ' string is sent as an empty value, not as NULL.
       If p_periodictype IsNot Nothing Then
           db.AddParameter(dbCommand, "@p_periodicType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_periodictype)
       Else
           db.AddParameter(dbCommand, "@p_periodicType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' Size bounds how much of @p_periodicType is sent. A value longer than 10 characters
       ' reaches the procedure cut to its first 10.
       dbCommand.Parameters("@p_periodicType").Size = 10
       If p_orgelementid.HasValue Then
           db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
       Else
           db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' In this procedure @P_ShowRecord is an Int32, whereas pr_ms_FormIXReportItemsValue sends a
       ' Boolean under a similar name, so the two signatures are not interchangeable.
       If p_showrecord.HasValue Then
           db.AddParameter(dbCommand, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
       Else
           db.AddParameter(dbCommand, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' return_query is sent in and read back. A non-NULL result replaces the caller's string;
       ' NULL keeps the original.
       db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
       ' Same 4000-character buffer as @error, so query text longer than that cannot be fully
       ' returned.
       dbCommand.Parameters("@Return_Query").Size = 4000
       db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
       dbCommand.Parameters("@error").Size = 4000
       If debug.HasValue Then
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       Try
           dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
           ' A failure here skips all three output copies below, so return_value, return_query and
           ' [error] keep their entry values when an exception reaches the caller.
           Dim dataSetValue As DataSet = If(transaction Is Nothing, db.ExecuteDataSet(dbCommand), db.ExecuteDataSet(dbCommand, transaction))
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
               return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
           End If
           ' Read only after execution. For example, if the procedure sets @Return_Query to a SQL
           ' string, that string becomes return_query, but a NULL leaves return_query as passed.
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
               return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
           End If
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
               [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
           End If
           Return dataSetValue
       Catch e As Exception
           Throw e
       Finally
           If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
               dbCommand.Connection.Close()
           End If
       End Try
   End Function

   ''' <summary>
   ''' Shortest form of the Form IX report call, forwarding Nothing for both the transaction and the
   ''' connection string name.
   ''' </summary>
   Public Shared Function pr_ms_FormIXReportItemsValue(ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_FormIXReportItemsValue(Nothing, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   Public Shared Function pr_ms_FormIXReportItemsValue(ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim returnValue As DataSet = pr_ms_FormIXReportItemsValue(Nothing, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
       Return returnValue
   End Function

   Public Shared Function pr_ms_FormIXReportItemsValue(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_FormIXReportItemsValue(transaction, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   Public Shared Function pr_ms_FormIXReportItemsValue(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim db As Database

       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If
       Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_FormIXReportItemsValue")
       db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           
       If p_mainreportid.HasValue Then
           db.AddParameter(dbCommand, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mainreportid)
       Else
           db.AddParameter(dbCommand, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       If p_dateupto.HasValue Then
           db.AddParameter(dbCommand, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
       Else
           db.AddParameter(dbCommand, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       If p_orgelementid.HasValue Then
           db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
       Else
           db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' Here the show-record flag is a nullable Boolean sent as DbType.Boolean, so an unset value
       ' reaches the procedure as NULL rather than False.
       If p_showrecord.HasValue Then
           db.AddParameter(dbCommand, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
       Else
           db.AddParameter(dbCommand, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' Both text outputs are added before @Debug. The provider sends them by name, and each
       ' needs its size set immediately after being added because the Parameters lookup uses that
       ' name.
       db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
       dbCommand.Parameters("@Return_Query").Size = 4000
       db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
       dbCommand.Parameters("@error").Size = 4000
       If debug.HasValue Then
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       Try
           dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
           Dim dataSetValue As DataSet = If(transaction Is Nothing, db.ExecuteDataSet(dbCommand), db.ExecuteDataSet(dbCommand, transaction))
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
               return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
           End If
           ' Copy-back order matches the other procedures: return code, then query text, then
           ' error text. Each is guarded separately, so one NULL does not stop the others from
           ' being read.
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
               return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
           End If
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
               [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
           End If
           Return dataSetValue
       Catch e As Exception
           Throw e
       Finally
           If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
               dbCommand.Connection.Close()
           End If
       End Try
   End Function


   ''' <summary>
   ''' Default-connection, no-transaction entry point for the demand and time calculation. It passes
   ''' every argument straight through to the full overload.
   ''' </summary>
   Public Shared Function pr_ms_GetDemandandTimeCalculation(ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_GetDemandandTimeCalculation(Nothing, return_value, p_dateupto, p_reportid, p_isfortnite, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   Public Shared Function pr_ms_GetDemandandTimeCalculation(ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim returnValue As DataSet = pr_ms_GetDemandandTimeCalculation(Nothing, return_value, p_dateupto, p_reportid, p_isfortnite, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
       Return returnValue
   End Function

   Public Shared Function pr_ms_GetDemandandTimeCalculation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_GetDemandandTimeCalculation(transaction, return_value, p_dateupto, p_reportid, p_isfortnite, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   ''' <summary>
   ''' Full implementation for the demand and time calculation. It takes report id, fortnight flag,
   ''' organisation element and show-record inputs, each optional, in addition to the date.
   ''' </summary>
   Public Shared Function pr_ms_GetDemandandTimeCalculation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim db As Database

       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If
       Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_GetDemandandTimeCalculation")
       db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           
       If p_dateupto.HasValue Then
           db.AddParameter(dbCommand, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
       Else
           db.AddParameter(dbCommand, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       If p_reportid.HasValue Then
           db.AddParameter(dbCommand, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reportid)
       Else
           db.AddParameter(dbCommand, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' @p_isFortnite is sent as an Int32, not a Boolean, so callers pass a number and the
       ' procedure interprets it. Nothing becomes NULL.
       If p_isfortnite.HasValue Then
           db.AddParameter(dbCommand, "@p_isFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_isfortnite)
       Else
           db.AddParameter(dbCommand, "@p_isFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       If p_orgelementid.HasValue Then
           db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
       Else
           db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       ' Int32 here, matching pr_ms_CrrSlr's parameter of the same name.
       If p_showrecord.HasValue Then
           db.AddParameter(dbCommand, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
       Else
           db.AddParameter(dbCommand, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
       dbCommand.Parameters("@Return_Query").Size = 4000
       db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
       dbCommand.Parameters("@error").Size = 4000
       If debug.HasValue Then
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
       Try
           dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
           ' As in the other implementations, passing a transaction also means the Finally block
           ' leaves the connection open for the caller.
           Dim dataSetValue As DataSet = If(transaction Is Nothing, db.ExecuteDataSet(dbCommand), db.ExecuteDataSet(dbCommand, transaction))
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
               return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
           End If
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
               return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
           End If
           If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
               [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
           End If
           Return dataSetValue
       Catch e As Exception
           Throw e
       Finally
           If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
               dbCommand.Connection.Close()
           End If
       End Try
   End Function

   ''' <summary>
   ''' Entry point for the GL ratio formula data with no transaction and the default connection,
   ''' forwarding Nothing for both to the ten-argument overload. Unlike the other procedures, these
   ''' parameter names have no p_ prefix.
   ''' </summary>
   Public Shared Function pr_ms_GetGLRatioFormulaData(ByRef return_value As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal groupcodeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_GetGLRatioFormulaData(Nothing, return_value, orgelementid, fromdate, todate, groupcodeid, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

   ''' <summary>
   ''' Uses the given connection string name with no transaction. A Nothing or empty name selects
   ''' the default, as in the other procedures.
   ''' </summary>
   Public Shared Function pr_ms_GetGLRatioFormulaData(ByRef return_value As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal groupcodeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Dim returnValue As DataSet = pr_ms_GetGLRatioFormulaData(Nothing, return_value, orgelementid, fromdate, todate, groupcodeid, return_query, [error], debug, connectionStringName)
       Return returnValue
   End Function

   ''' <summary>
   ''' Runs inside the caller's transaction on the default connection, forwarding Nothing as the
   ''' connection string name.
   ''' </summary>
   Public Shared Function pr_ms_GetGLRatioFormulaData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal groupcodeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
       Dim returnValue As DataSet = pr_ms_GetGLRatioFormulaData(transaction, return_value, orgelementid, fromdate, todate, groupcodeid, return_query, [error], debug, Nothing)
       Return returnValue
   End Function

End Class
