' Runs named SQL Server stored procedures through the Enterprise Library data block and returns
' each procedure's result sets as a DataSet. The implementing overloads all follow the same steps.
' They resolve a Database from a connection string name, build a stored-procedure command, and
' bind every argument, turning a missing Nullable into DBNull. Then they execute inside the
' caller's transaction or on a connection the block manages, copy return and output values back
' into ByRef arguments, and close the connection only when no transaction was supplied. The
' shorter overloads fill in Nothing for the transaction or connection string name and forward to
' the longer ones.
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_p_GetLoanReportData"
   ''' <summary>
   ''' Builds and runs pr_p_GetLoanReportData with every filter argument. A filter whose Nullable
   ''' has no value is sent as SQL NULL, not left out, so the procedure always receives the full
   ''' parameter list. For example, p_zoneid = 7 sends 7, and p_zoneid = Nothing sends NULL. After
   ''' the call, return_value and [error] hold whatever the procedure reported. They keep their
   ''' incoming values when the server returns NULL for them.
   ''' </summary>
   Public Shared Function pr_p_GetLoanReportData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_hoid As System.Nullable(Of Integer), ByVal p_zoneid As System.Nullable(Of Integer), ByVal p_branchid As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByVal p_schemepurposeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_applicantid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_fromtenor As System.Nullable(Of Integer), ByVal p_totenor As System.Nullable(Of Integer), ByVal p_fromamount As System.Nullable(Of Decimal), ByVal p_toamount As System.Nullable(Of Decimal), ByVal p_fromapplicant As System.Nullable(Of Integer), ByVal p_loancasestatus As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
	' Chosen below from the caller's connection string name, or from the configured default when
	' that name is Nothing or empty.
	Dim db As Database
     
     ' Both Nothing and an empty string fall through to ConfigManager.ConnectionStringName, so
     ' callers can pass either to mean "use the default".
     If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     else
         db = DatabaseFactory.CreateDatabase (connectionStringName)
     End If
             
	' GetStoredProcCommand marks the command as a stored procedure, so the text is a procedure
	' name and not SQL.
	Dim cmdDb As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanReportData")
	' The incoming return_value is bound but never sent, because ReturnValue parameters only carry
	' data back from the server. The real result is read after execution.
	db.AddParameter(cmdDb, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' Each optional filter follows this If/Else shape. Passing DBNull.Value, rather than a
	' Nullable with no value, makes ADO.NET send an explicit NULL. A null parameter value would
	' otherwise not be sent at all.
	If (p_hoid.HasValue) Then
           db.AddParameter(cmdDb, "@p_HOId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_hoid)
       Else
           db.AddParameter(cmdDb, "@p_HOId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_zoneid.HasValue) Then
           db.AddParameter(cmdDb, "@p_ZoneId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_zoneid)
       Else
           db.AddParameter(cmdDb, "@p_ZoneId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_branchid.HasValue) Then
           db.AddParameter(cmdDb, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
       Else
           db.AddParameter(cmdDb, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_schemeid.HasValue) Then
           db.AddParameter(cmdDb, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemeid)
       Else
           db.AddParameter(cmdDb, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_schemepurposeid.HasValue) Then
           db.AddParameter(cmdDb, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemepurposeid)
       Else
           db.AddParameter(cmdDb, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_loancaseid.HasValue) Then
           db.AddParameter(cmdDb, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
       Else
           db.AddParameter(cmdDb, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_applicantid.HasValue) Then
           db.AddParameter(cmdDb, "@p_ApplicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicantid)
       Else
           db.AddParameter(cmdDb, "@p_ApplicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	' The date bounds are bound as DbType.DateTime, so any time-of-day part in p_fromdate or
	' p_todate is sent as-is.
	If (p_fromdate.HasValue) Then
           db.AddParameter(cmdDb, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
       Else
           db.AddParameter(cmdDb, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_todate.HasValue) Then
           db.AddParameter(cmdDb, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
       Else
           db.AddParameter(cmdDb, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_fromtenor.HasValue) Then
           db.AddParameter(cmdDb, "@p_FromTenor", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromtenor)
       Else
           db.AddParameter(cmdDb, "@p_FromTenor", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_totenor.HasValue) Then
           db.AddParameter(cmdDb, "@p_ToTenor", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_totenor)
       Else
           db.AddParameter(cmdDb, "@p_ToTenor", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	' The amount bounds use DbType.Decimal, so the Decimal values reach the procedure without
	' being converted to floating point.
	If (p_fromamount.HasValue) Then
           db.AddParameter(cmdDb, "@p_FromAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_fromamount)
       Else
           db.AddParameter(cmdDb, "@p_FromAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_toamount.HasValue) Then
           db.AddParameter(cmdDb, "@p_ToAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_toamount)
       Else
           db.AddParameter(cmdDb, "@p_ToAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	' p_fromapplicant and p_loancasestatus are bound like the other integer filters. With no value
	' they go as NULL, and the procedure decides what a NULL filter means.
	If (p_fromapplicant.HasValue) Then
           db.AddParameter(cmdDb, "@p_FromApplicant", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromapplicant)
       Else
           db.AddParameter(cmdDb, "@p_FromApplicant", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	If (p_loancasestatus.HasValue) Then
           db.AddParameter(cmdDb, "@p_LoanCaseStatus", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancasestatus)
       Else
           db.AddParameter(cmdDb, "@p_LoanCaseStatus", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	' [error] is InputOutput, so the caller's current text goes in and the procedure's message
	' comes back in the same argument.
	db.AddParameter(cmdDb, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' The Size is set after AddParameter because the overload used takes no size. A
	' variable-length output needs room for the server's reply: with a Nothing or empty input, the
	' size inferred from the value would be zero. Text longer than 4000 characters comes back cut
	' to 4000.
	cmdDb.Parameters("@error").Size = 4000
	' Debug is optional like the filters. Nothing is sent as NULL, and True or False go as bit
	' values.
	If (debug.HasValue) Then
           db.AddParameter(cmdDb, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(cmdDb, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	' Everything from execution on is inside Try, so the Finally block runs on success and on
	' failure alike.
	Try
           ' The timeout comes from ConfigManager, not from the command's default, so one setting
           ' governs every procedure run here.
           cmdDb.CommandTimeout = ConfigManager.CommandTimeOut

           Dim ds As DataSet = Nothing
           ' With a transaction, the command runs on that transaction's connection and joins its
           ' unit of work. Without one, the data block opens its own connection for the call.
           If Not (transaction Is Nothing) Then
               ds = db.ExecuteDataSet(cmdDb, transaction)
           Else
               ds = db.ExecuteDataSet(cmdDb)
           End If
           ' Output and return values are only readable after ExecuteDataSet has finished reading
           ' all result sets, so these reads must follow it. A NULL from the server leaves the
           ' caller's ByRef value unchanged.
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@RETURN_VALUE")) Then
               return_value = db.GetParameterValue(cmdDb, "@RETURN_VALUE")
           End If
           ' The @error text is copied back only when the server set it, so a caller can preset
           ' [error] and tell "no message" apart from an empty one.
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@error")) Then
               [error] = CType(db.GetParameterValue(cmdDb, "@error"), String)
           End If
           
           ' The DataSet holds one DataTable per result set the procedure produced, in the order
           ' they were returned.
           Return ds
       Catch ex As Exception
           ' Any failure from execution or from reading output values goes back to the caller
           ' after Finally has run.
           Throw ex
       Finally
           ' The connection is closed only when no transaction was given. A caller's transaction
           ' owns its connection, and closing it here would end that transaction's work. Each test
           ' guards the next, so a command that never got a connection is skipped.
           If ((transaction Is Nothing) AndAlso (Not (cmdDb.Connection) Is Nothing) AndAlso (cmdDb.Connection.State = ConnectionState.Open)) Then
               cmdDb.Connection.Close()
           End If
       End Try
End Function

#End Region

#Region "pr_p_GetLoanSchemes"
   ''' <summary>
   ''' The simplest overload: no transaction and the default connection string. It forwards to the
   ''' full form with Nothing for both.
   ''' </summary>
   Public Shared Function pr_p_GetLoanSchemes(ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetLoanSchemes(Nothing, return_value, p_schemeid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Lets the caller choose a connection string name but still runs without a transaction.
   ''' </summary>
   Public Shared Function pr_p_GetLoanSchemes(ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_p_GetLoanSchemes(Nothing, return_value, p_schemeid, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' Runs inside the caller's transaction on the default connection string. The connection then
   ''' stays open for the caller to commit or roll back.
   ''' </summary>
   Public Shared Function pr_p_GetLoanSchemes(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
       Return pr_p_GetLoanSchemes(transaction, return_value, p_schemeid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Runs pr_p_GetLoanSchemes with an optional p_schemeid. With no value it sends NULL, and what
   ''' rows come back for NULL depends on the procedure.
   ''' </summary>
   Public Shared Function pr_p_GetLoanSchemes(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
	Dim db As Database
     
     If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     else
         db = DatabaseFactory.CreateDatabase (connectionStringName)
     End If
             
	' Only the procedure name and the parameter list differ from the report method. Resolving the
	' database, executing, copying outputs back and cleaning up all work the same way.
	Dim cmdDb As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanSchemes")
	' The ReturnValue binding comes first, matching the other methods. The value passed in is
	' ignored and replaced after execution when the server returns one.
	db.AddParameter(cmdDb, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If (p_schemeid.HasValue) Then
           db.AddParameter(cmdDb, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemeid)
       Else
           db.AddParameter(cmdDb, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	' 4000 is set for the same reason as in the report method: an empty or Nothing [error] would
	' otherwise give a zero-size output buffer.
	db.AddParameter(cmdDb, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmdDb.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
           db.AddParameter(cmdDb, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(cmdDb, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	Try
           cmdDb.CommandTimeout = ConfigManager.CommandTimeOut

           Dim ds As DataSet = Nothing
           ' A non-Nothing transaction decides both the execution path here and whether Finally
           ' closes the connection.
           If Not (transaction Is Nothing) Then
               ds = db.ExecuteDataSet(cmdDb, transaction)
           Else
               ds = db.ExecuteDataSet(cmdDb)
           End If
           ' When the procedure ends without a RETURN, SQL Server reports 0 rather than NULL, so
           ' return_value is usually overwritten.
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@RETURN_VALUE")) Then
               return_value = db.GetParameterValue(cmdDb, "@RETURN_VALUE")
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@error")) Then
               [error] = CType(db.GetParameterValue(cmdDb, "@error"), String)
           End If
           
           Return ds
       Catch ex As Exception
           Throw ex
       Finally
           ' Same ownership rule as before: only a connection opened for this call is closed here.
           If ((transaction Is Nothing) AndAlso (Not (cmdDb.Connection) Is Nothing) AndAlso (cmdDb.Connection.State = ConnectionState.Open)) Then
               cmdDb.Connection.Close()
           End If
       End Try
End Function

#End Region

#Region "pr_p_GetLoanType"
   ''' <summary>
   ''' pr_p_GetLoanType takes no filter. Its extra ByRef return_query receives a second output
   ''' string from the procedure.
   ''' </summary>
   Public Shared Function pr_p_GetLoanType(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetLoanType(Nothing, return_value, return_query, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_GetLoanType(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_p_GetLoanType(Nothing, return_value, return_query, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' The transaction overload for pr_p_GetLoanType. It keeps return_query ByRef so the output
   ''' still reaches the original caller.
   ''' </summary>
   Public Shared Function pr_p_GetLoanType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
       Return pr_p_GetLoanType(transaction, return_value, return_query, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Full form for pr_p_GetLoanType. Both return_query and [error] are bound as InputOutput
   ''' strings and read back after the DataSet is filled.
   ''' </summary>
   Public Shared Function pr_p_GetLoanType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
	Dim db As Database
     
     If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     else
         db = DatabaseFactory.CreateDatabase (connectionStringName)
     End If
             
	Dim cmdDb As DbCommand = db.GetStoredProcCommand("pr_p_GetLoanType")
	db.AddParameter(cmdDb, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' return_query is bound like [error]: its current value goes in and the procedure's text
	' replaces it afterwards.
	db.AddParameter(cmdDb, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
	' It needs its own Size, because each variable-length output parameter is sized separately.
	' 4000 limits the returned query text to that many characters.
	cmdDb.Parameters("@Return_Query").Size = 4000
	db.AddParameter(cmdDb, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmdDb.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
           db.AddParameter(cmdDb, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(cmdDb, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	Try
           cmdDb.CommandTimeout = ConfigManager.CommandTimeOut

           Dim ds As DataSet = Nothing
           If Not (transaction Is Nothing) Then
               ds = db.ExecuteDataSet(cmdDb, transaction)
           Else
               ds = db.ExecuteDataSet(cmdDb)
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@RETURN_VALUE")) Then
               return_value = db.GetParameterValue(cmdDb, "@RETURN_VALUE")
           End If
           ' return_query is read before [error], but both reads happen after execution, so their
           ' order does not change the result.
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@Return_Query")) Then
               return_query = CType(db.GetParameterValue(cmdDb, "@Return_Query"), String)
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@error")) Then
               [error] = CType(db.GetParameterValue(cmdDb, "@error"), String)
           End If
           
           Return ds
       Catch ex As Exception
           Throw ex
       Finally
           If ((transaction Is Nothing) AndAlso (Not (cmdDb.Connection) Is Nothing) AndAlso (cmdDb.Connection.State = ConnectionState.Open)) Then
               cmdDb.Connection.Close()
           End If
       End Try
End Function

#End Region

#Region "pr_p_GetMarketCode"
   ''' <summary>
   ''' Wraps pr_p_GetMarketCode with a single optional marketid and no transaction.
   ''' </summary>
   Public Shared Function pr_p_GetMarketCode(ByRef return_value As System.Nullable(Of Integer), ByVal marketid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetMarketCode(Nothing, return_value, marketid, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_GetMarketCode(ByRef return_value As System.Nullable(Of Integer), ByVal marketid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_p_GetMarketCode(Nothing, return_value, marketid, [error], debug, connectionStringName)
   End Function

   Public Shared Function pr_p_GetMarketCode(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal marketid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
       Return pr_p_GetMarketCode(transaction, return_value, marketid, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_GetMarketCode(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal marketid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
	Dim db As Database
     
     If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     else
         db = DatabaseFactory.CreateDatabase (connectionStringName)
     End If
             
	Dim cmdDb As DbCommand = db.GetStoredProcCommand("pr_p_GetMarketCode")
	db.AddParameter(cmdDb, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If (marketid.HasValue) Then
           db.AddParameter(cmdDb, "@marketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, marketid)
       Else
           db.AddParameter(cmdDb, "@marketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	db.AddParameter(cmdDb, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmdDb.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
           ' The debug parameter name here is @debug, not @Debug as in the methods above, so it
           ' must match this procedure's own declaration.
           db.AddParameter(cmdDb, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(cmdDb, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	Try
           cmdDb.CommandTimeout = ConfigManager.CommandTimeOut

           Dim ds As DataSet = Nothing
           If Not (transaction Is Nothing) Then
               ds = db.ExecuteDataSet(cmdDb, transaction)
           Else
               ds = db.ExecuteDataSet(cmdDb)
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@RETURN_VALUE")) Then
               return_value = db.GetParameterValue(cmdDb, "@RETURN_VALUE")
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@error")) Then
               [error] = CType(db.GetParameterValue(cmdDb, "@error"), String)
           End If
           
           Return ds
       Catch ex As Exception
           Throw ex
       Finally
           If ((transaction Is Nothing) AndAlso (Not (cmdDb.Connection) Is Nothing) AndAlso (cmdDb.Connection.State = ConnectionState.Open)) Then
               cmdDb.Connection.Close()
           End If
       End Try
End Function

#End Region

#Region "pr_p_GetMaxAppraisalTypeId"
   ''' <summary>
   ''' Wraps pr_p_GetMaxAppraisalTypeId with an optional loancaseid and the default connection
   ''' string.
   ''' </summary>
   Public Shared Function pr_p_GetMaxAppraisalTypeId(ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetMaxAppraisalTypeId(Nothing, return_value, loancaseid, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_GetMaxAppraisalTypeId(ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_p_GetMaxAppraisalTypeId(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
   End Function

   Public Shared Function pr_p_GetMaxAppraisalTypeId(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
       Return pr_p_GetMaxAppraisalTypeId(transaction, return_value, loancaseid, [error], debug, Nothing)
   End Function

   Public Shared Function pr_p_GetMaxAppraisalTypeId(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
	Dim db As Database
     
     If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     else
         db = DatabaseFactory.CreateDatabase (connectionStringName)
     End If
             
	Dim cmdDb As DbCommand = db.GetStoredProcCommand("pr_p_GetMaxAppraisalTypeId")
	db.AddParameter(cmdDb, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' For example, loancaseid = 42 binds 42, while Nothing binds DBNull.Value so the parameter is
	' still sent.
	If (loancaseid.HasValue) Then
           db.AddParameter(cmdDb, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
       Else
           db.AddParameter(cmdDb, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	db.AddParameter(cmdDb, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmdDb.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
           db.AddParameter(cmdDb, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
       Else
           db.AddParameter(cmdDb, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
       End If
	Try
           cmdDb.CommandTimeout = ConfigManager.CommandTimeOut

           Dim ds As DataSet = Nothing
           If Not (transaction Is Nothing) Then
               ds = db.ExecuteDataSet(cmdDb, transaction)
           Else
               ds = db.ExecuteDataSet(cmdDb)
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@RETURN_VALUE")) Then
               return_value = db.GetParameterValue(cmdDb, "@RETURN_VALUE")
           End If
           If Not IsDBNull(db.GetParameterValue(cmdDb, "@error")) Then
               [error] = CType(db.GetParameterValue(cmdDb, "@error"), String)
           End If
           
           Return ds
       Catch ex As Exception
           Throw ex
       Finally
           ' Without a transaction, the connection opened for this call is released here whether
           ' execution succeeded or threw.
           If ((transaction Is Nothing) AndAlso (Not (cmdDb.Connection) Is Nothing) AndAlso (cmdDb.Connection.State = ConnectionState.Open)) Then
               cmdDb.Connection.Close()
           End If
       End Try
End Function

#End Region

#Region "pr_p_GetMaxApprovallimit"
   ''' <summary>
   ''' pr_p_GetMaxApprovallimit takes a Nullable orgelementtypeid and a String appraisaltype. This
   ''' overload forwards with no transaction and the default connection string.
   ''' </summary>
   Public Shared Function pr_p_GetMaxApprovallimit(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetMaxApprovallimit(Nothing, return_value, orgelementtypeid, appraisaltype, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Forwards with a caller-chosen connection string name and no transaction.
   ''' </summary>
   Public Shared Function pr_p_GetMaxApprovallimit(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_p_GetMaxApprovallimit(Nothing, return_value, orgelementtypeid, appraisaltype, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' Forwards with the caller's transaction and Nothing as the connection string name, so the
   ''' configured default database is used.
   ''' </summary>
   Public Shared Function pr_p_GetMaxApprovallimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
       Return pr_p_GetMaxApprovallimit(transaction, return_value, orgelementtypeid, appraisaltype, [error], debug, Nothing)
   End Function

#End Region

End Class
