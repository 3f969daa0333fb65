' Runs named report-option stored procedures through the Enterprise Library data block and hands
' back each procedure's result sets as a DataSet. Each procedure has a full overload that does the
' work and shorter overloads that forward to it, filling in Nothing for the transaction, the
' connection string name or both. The full overload picks the database, builds the command with
' every parameter, and executes it either standalone or inside the caller's transaction. It then
' copies the output parameters back into the caller's ByRef arguments. A connection is closed here
' only when no transaction was supplied.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
       ''' <summary>
       ''' Full overload for the annexures procedure. Execution order matters: every parameter must
       ''' be added before the command runs, and output values can only be read after ExecuteDataSet
       ''' returns. Passing Nothing for transaction means the call runs on its own, and the
       ''' connection is closed before returning.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionAnnexuresNewLoanApp(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal loancaseid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Dim db As Database

           ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured
           ' default name. Only a non-empty value selects a different connection.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' The command text is the procedure name. The procedure-call command type means the
           ' parameters below bind by name, not by position.
           Dim dbc As DbCommand = db.GetStoredProcCommand("pr_p_GetReportOptionAnnexuresNewLoanApp")
           ' The ReturnValue direction marks this parameter as the receiver of the procedure's
           ' integer return code. Whatever return_value holds on entry is not sent as input.
           db.AddParameter(dbc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)
           ' A null Integer? cannot be handed to the provider as is, so DBNull.Value is sent
           ' instead. For example, loancaseid = Nothing reaches the procedure as SQL NULL, while
           ' loancaseid = 42 is sent as 42.
           If Not (loancaseid Is Nothing) Then
               db.AddParameter(dbc, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, loancaseid)
           Else
               db.AddParameter(dbc, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           ' @error is InputOutput, so the caller's current text is sent in and may be overwritten
           ' by the procedure. The same name string must be used again when reading it back after
           ' execution.
           db.AddParameter(dbc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
           ' Variable-length output parameters need an explicit size, or the provider cannot size
           ' the returned value. Anything the procedure writes beyond 4000 characters is cut to
           ' 4000.
           dbc.Parameters("@error").Size = 4000
           ' Nothing for debug is sent as SQL NULL rather than False, so the procedure can tell
           ' "not given" apart from an explicit False.
           If Not (debug Is Nothing) Then
               db.AddParameter(dbc, "@debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbc, "@debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If

           Dim dataSetReturnValue As DataSet

           Try
               ' The timeout comes from shared configuration, so every wrapper in this class uses
               ' the same limit. A procedure that runs longer fails with an exception that
               ' propagates to the caller.
               dbc.CommandTimeout = ConfigManager.CommandTimeOut

               ' Without a transaction the library manages the connection for this single call.
               ' With one, the command runs on the transaction's connection and joins its unit of
               ' work.
               If transaction Is Nothing Then
                   dataSetReturnValue = db.ExecuteDataSet(dbc)
               Else
                   dataSetReturnValue = db.ExecuteDataSet(dbc, transaction)
               End If
               ' The ByRef argument is only overwritten when the database returned a real value.
               ' If it came back as DBNull, the caller's original value survives. For example, a
               ' caller passing 5 still sees 5 afterwards.
               If Not IsDBNull(db.GetParameterValue(dbc, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbc, "@RETURN_VALUE"), Integer?)
               End If
               ' Same rule as the return code: a NULL @error leaves the caller's string untouched.
               ' The caller should therefore clear [error] before the call if it wants to detect
               ' new messages.
               If Not IsDBNull(db.GetParameterValue(dbc, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbc, "@error"), [String])
               End If


               ' The DataSet holds one table per result set the procedure produced. The Finally
               ' block still runs after this Return.
               Return dataSetReturnValue
           Catch ex As System.Exception
               Throw ex
           Finally
               ' if the caller passes a transaction, we let it manage closing the connection
               If transaction Is Nothing Then
                   ' The close runs only when a connection is attached and still open. A
                   ' connection the library already closed is left alone, and a caller's
                   ' transaction connection is never touched here.
                   If Not (dbc.Connection Is Nothing) AndAlso dbc.Connection.State = ConnectionState.Open Then
                       dbc.Connection.Close()
                   End If
               End If
           End Try
       End Function
       ''' <summary>
       ''' Shortest form: it passes no transaction and no connection name, so the call runs
       ''' standalone against the default configured connection.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionApplicantDetails(ByRef return_value As Integer?, ByVal applicantid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionApplicantDetails(Nothing, return_value, applicantid, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionApplicantDetails


       ''' <summary>
       ''' Uses the named connection without a transaction. Passing Nothing or "" as the name
       ''' behaves exactly like the shorter overload.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionApplicantDetails(ByRef return_value As Integer?, ByVal applicantid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_p_GetReportOptionApplicantDetails(Nothing, return_value, applicantid, [error], debug, connectionStringName)
       End Function 'pr_p_GetReportOptionApplicantDetails


       ''' <summary>
       ''' Runs inside the caller's transaction on the default connection name. The caller remains
       ''' responsible for committing, rolling back and closing.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionApplicantDetails(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal applicantid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionApplicantDetails(transaction, return_value, applicantid, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionApplicantDetails


       ''' <summary>
       ''' Full overload for the applicant-details procedure. It follows the same sequence as the
       ''' annexures wrapper: choose the database, add the parameters, execute, copy the outputs
       ''' back, and close only when standalone.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionApplicantDetails(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal applicantid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Dim db As Database

           ' Both Nothing and an empty string choose ConfigManager.ConnectionStringName. The
           ' convenience overloads rely on this when they pass Nothing.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' A fresh command is built on every call, so no parameter state carries over between
           ' calls.
           Dim dbc As DbCommand = db.GetStoredProcCommand("pr_p_GetReportOptionApplicantDetails")
           db.AddParameter(dbc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)
           ' applicantid = Nothing is sent as SQL NULL. Whether a NULL id is accepted is decided
           ' by the procedure, not here.
           If Not (applicantid Is Nothing) Then
               db.AddParameter(dbc, "@applicantId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, applicantid)
           Else
               db.AddParameter(dbc, "@applicantId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           ' The 4000-character limit on @error applies both to the text sent in and to the text
           ' returned.
           db.AddParameter(dbc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
           dbc.Parameters("@error").Size = 4000
           If Not (debug Is Nothing) Then
               db.AddParameter(dbc, "@debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbc, "@debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If

           Dim dataSetReturnValue As DataSet

           Try
               ' The shared configured timeout applies here too.
               dbc.CommandTimeout = ConfigManager.CommandTimeOut

               ' When a transaction is supplied, the command runs on that transaction's
               ' connection. This method then leaves the connection open in the Finally block.
               If transaction Is Nothing Then
                   dataSetReturnValue = db.ExecuteDataSet(dbc)
               Else
                   dataSetReturnValue = db.ExecuteDataSet(dbc, transaction)
               End If
               ' Reading by the name "@RETURN_VALUE" must match the name used when adding the
               ' parameter. If the two spellings drift apart, this lookup fails at run time.
               If Not IsDBNull(db.GetParameterValue(dbc, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbc, "@RETURN_VALUE"), Integer?)
               End If
               ' A DBNull @error keeps whatever the caller passed in.
               If Not IsDBNull(db.GetParameterValue(dbc, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbc, "@error"), [String])
               End If


               Return dataSetReturnValue
           Catch ex As System.Exception
               Throw ex
           Finally
               ' if the caller passes a transaction, we let it manage closing the connection
               If transaction Is Nothing Then
                   ' Closing happens only for standalone calls, so a transaction's connection
                   ' stays usable for the caller's later commands.
                   If Not (dbc.Connection Is Nothing) AndAlso dbc.Connection.State = ConnectionState.Open Then
                       dbc.Connection.Close()
                   End If
               End If
           End Try
       End Function
       ''' <summary>
       ''' Standalone call on the default connection. Both return_query and [error] are ByRef and
       ''' may be replaced by the procedure's output.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionCommitteeMemberQuery(ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal loancaseid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionCommitteeMemberQuery(Nothing, return_value, committeeid, loancaseid, return_query, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionCommitteeMemberQuery


       ''' <summary>
       ''' Named connection, no transaction. An empty name falls back to the configured default.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionCommitteeMemberQuery(ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal loancaseid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_p_GetReportOptionCommitteeMemberQuery(Nothing, return_value, committeeid, loancaseid, return_query, [error], debug, connectionStringName)
       End Function 'pr_p_GetReportOptionCommitteeMemberQuery


       ''' <summary>
       ''' Runs inside the caller's transaction on the default connection name.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionCommitteeMemberQuery(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal loancaseid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionCommitteeMemberQuery(transaction, return_value, committeeid, loancaseid, return_query, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionCommitteeMemberQuery


       ''' <summary>
       ''' Full overload for the committee-member procedure. It adds a second ByRef string output,
       ''' return_query, which is handled the same way as [error]: sent in, possibly changed, and
       ''' copied back only when not NULL.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionCommitteeMemberQuery(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal loancaseid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Dim db As Database

           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' Parameters are added in the order committee id, loan case id, query output, error
           ' output and debug flag, and they bind by name.
           Dim dbc As DbCommand = db.GetStoredProcCommand("pr_p_GetReportOptionCommitteeMemberQuery")
           db.AddParameter(dbc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)
           If Not (committeeid Is Nothing) Then
               db.AddParameter(dbc, "@CommitteeId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, committeeid)
           Else
               db.AddParameter(dbc, "@CommitteeId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           ' A null loancaseid becomes SQL NULL independently of committeeid. Either id, both or
           ' neither may be NULL.
           If Not (loancaseid Is Nothing) Then
               db.AddParameter(dbc, "@loanCaseId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, loancaseid)
           Else
               db.AddParameter(dbc, "@loanCaseId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           ' @Return_Query is InputOutput rather than Output, so the caller's existing string
           ' value is sent to the procedure as input.
           db.AddParameter(dbc, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, return_query)
           ' A returned query string longer than 4000 characters arrives truncated to 4000.
           dbc.Parameters("@Return_Query").Size = 4000
           db.AddParameter(dbc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
           dbc.Parameters("@error").Size = 4000
           If Not (debug Is Nothing) Then
               db.AddParameter(dbc, "@Debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbc, "@Debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If

           Dim dataSetReturnValue As DataSet

           Try
               dbc.CommandTimeout = ConfigManager.CommandTimeOut

               If transaction Is Nothing Then
                   dataSetReturnValue = db.ExecuteDataSet(dbc)
               Else
                   dataSetReturnValue = db.ExecuteDataSet(dbc, transaction)
               End If
               If Not IsDBNull(db.GetParameterValue(dbc, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbc, "@RETURN_VALUE"), Integer?)
               End If
               ' return_query is replaced only when the procedure sets a non-NULL value. Otherwise
               ' the caller's input string comes back unchanged.
               If Not IsDBNull(db.GetParameterValue(dbc, "@Return_Query")) Then
                   return_query = CType(db.GetParameterValue(dbc, "@Return_Query"), [String])
               End If
               If Not IsDBNull(db.GetParameterValue(dbc, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbc, "@error"), [String])
               End If


               Return dataSetReturnValue
           Catch ex As System.Exception
               Throw ex
           Finally
               ' if the caller passes a transaction, we let it manage closing the connection
               If transaction Is Nothing Then
                   If Not (dbc.Connection Is Nothing) AndAlso dbc.Connection.State = ConnectionState.Open Then
                       dbc.Connection.Close()
                   End If
               End If
           End Try
       End Function
       ''' <summary>
       ''' Standalone call on the default connection for the appraisal-committee procedure.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(ByRef return_value As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery


       ''' <summary>
       ''' Named connection, no transaction.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(ByRef return_value As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)
       End Function 'pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery


       ''' <summary>
       ''' Inside the caller's transaction, on the default connection name.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery


       ''' <summary>
       ''' Full overload. It takes a single id, orgelementid, plus the query and error outputs, and
       ''' otherwise follows the same path as the committee-member wrapper.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Dim db As Database

           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim dbc As DbCommand = db.GetStoredProcCommand("pr_p_GetReportOptionLoanCaseAppraisalCommitteeQuery")
           db.AddParameter(dbc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)
           If Not (orgelementid Is Nothing) Then
               db.AddParameter(dbc, "@orgElementId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, orgelementid)
           Else
               db.AddParameter(dbc, "@orgElementId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           ' As in the other query wrappers, the caller's return_query is sent as input and may be
           ' overwritten by the procedure.
           db.AddParameter(dbc, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, return_query)
           dbc.Parameters("@Return_Query").Size = 4000
           db.AddParameter(dbc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
           dbc.Parameters("@error").Size = 4000
           If Not (debug Is Nothing) Then
               db.AddParameter(dbc, "@Debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbc, "@Debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If

           Dim dataSetReturnValue As DataSet

           Try
               dbc.CommandTimeout = ConfigManager.CommandTimeOut

               If transaction Is Nothing Then
                   dataSetReturnValue = db.ExecuteDataSet(dbc)
               Else
                   dataSetReturnValue = db.ExecuteDataSet(dbc, transaction)
               End If
               If Not IsDBNull(db.GetParameterValue(dbc, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbc, "@RETURN_VALUE"), Integer?)
               End If
               ' The query output is read before the error output. Both reads happen only after
               ' execution succeeds, so an exception leaves both ByRef strings as the caller
               ' passed them.
               If Not IsDBNull(db.GetParameterValue(dbc, "@Return_Query")) Then
                   return_query = CType(db.GetParameterValue(dbc, "@Return_Query"), [String])
               End If
               If Not IsDBNull(db.GetParameterValue(dbc, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbc, "@error"), [String])
               End If


               Return dataSetReturnValue
           Catch ex As System.Exception
               Throw ex
           Finally
               ' if the caller passes a transaction, we let it manage closing the connection
               If transaction Is Nothing Then
                   If Not (dbc.Connection Is Nothing) AndAlso dbc.Connection.State = ConnectionState.Open Then
                       dbc.Connection.Close()
                   End If
               End If
           End Try
       End Function
       ''' <summary>
       ''' Standalone call on the default connection for the appraisal loan-case procedure.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(Nothing, return_value, committeeid, orgelementid, return_query, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery


       ''' <summary>
       ''' Named connection, no transaction. Nothing or "" means the default.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(Nothing, return_value, committeeid, orgelementid, return_query, [error], debug, connectionStringName)
       End Function 'pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery


       ''' <summary>
       ''' Inside the caller's transaction, on the default connection name.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(transaction, return_value, committeeid, orgelementid, return_query, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery


       ''' <summary>
       ''' Full overload taking committee and org element ids. Each null id is independently sent as
       ''' SQL NULL.
       ''' </summary>
       Public Shared Function pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal committeeid As Integer?, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Dim db As Database

           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim dbc As DbCommand = db.GetStoredProcCommand("pr_p_GetReportOptionLoanCaseAppraisalLoanCaseQuery")
           db.AddParameter(dbc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)
           ' For example, committeeid = Nothing with orgelementid = 3 sends NULL and 3 to the
           ' procedure.
           If Not (committeeid Is Nothing) Then
               db.AddParameter(dbc, "@committeeId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, committeeid)
           Else
               db.AddParameter(dbc, "@committeeId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           If Not (orgelementid Is Nothing) Then
               db.AddParameter(dbc, "@orgElementId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, orgelementid)
           Else
               db.AddParameter(dbc, "@orgElementId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If
           ' The size set on the next line caps the query text in both directions at 4000
           ' characters.
           db.AddParameter(dbc, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, return_query)
           dbc.Parameters("@Return_Query").Size = 4000
           db.AddParameter(dbc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
           dbc.Parameters("@error").Size = 4000
           If Not (debug Is Nothing) Then
               db.AddParameter(dbc, "@Debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbc, "@Debug", DbType.[Boolean], ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
           End If

           Dim dataSetReturnValue As DataSet

           Try
               dbc.CommandTimeout = ConfigManager.CommandTimeOut

               If transaction Is Nothing Then
                   dataSetReturnValue = db.ExecuteDataSet(dbc)
               Else
                   dataSetReturnValue = db.ExecuteDataSet(dbc, transaction)
               End If
               If Not IsDBNull(db.GetParameterValue(dbc, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbc, "@RETURN_VALUE"), Integer?)
               End If
               ' A NULL @Return_Query leaves return_query as the caller supplied it.
               If Not IsDBNull(db.GetParameterValue(dbc, "@Return_Query")) Then
                   return_query = CType(db.GetParameterValue(dbc, "@Return_Query"), [String])
               End If
               If Not IsDBNull(db.GetParameterValue(dbc, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbc, "@error"), [String])
               End If


               Return dataSetReturnValue
           Catch ex As System.Exception
               Throw ex
           Finally
               ' if the caller passes a transaction, we let it manage closing the connection
               If transaction Is Nothing Then
                   If Not (dbc.Connection Is Nothing) AndAlso dbc.Connection.State = ConnectionState.Open Then
                       dbc.Connection.Close()
                   End If
               End If
           End Try
       End Function
#Region "pr_p_GetReportOptionSchemeDetails"

       ''' <summary>
       ''' This method wraps the stored procedure, pr_p_GetReportOptionSchemeDetails.
       ''' </summary>
       ''' <param name="return_value">Nullable Integer.</param>
       ''' <param name="schemeid">Nullable Integer.</param>
       ''' <param name="error">Nullable String (size = 4000).</param>
       ''' <param name="debug">Nullable Boolean.</param>
       ''' <returns>DataSet</returns>
       ''' <remarks>This method uses the EntLib utilities.</remarks>   
       Public Shared Function pr_p_GetReportOptionSchemeDetails( _
       	ByRef return_value As Integer?, _
       	ByVal schemeid As Integer?, _
       	ByRef [error] As String, _
       	ByVal debug As Boolean?)  _
       As DataSet
           ' Passes Nothing for both the transaction and the connection name, so the call runs
           ' standalone on the default connection.
           Return pr_p_GetReportOptionSchemeDetails(Nothing, return_value, schemeid, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionSchemeDetails


       ''' <summary>
       ''' This method wraps the stored procedure, pr_p_GetReportOptionSchemeDetails.
       ''' </summary>
       ''' <param name="return_value">Nullable Integer.</param>
       ''' <param name="schemeid">Nullable Integer.</param>
       ''' <param name="error">Nullable String (size = 4000).</param>
       ''' <param name="debug">Nullable Boolean.</param>
       ''' <returns>DataSet</returns>
       ''' <remarks>This method uses the EntLib utilities.</remarks>   
       Public Shared Function pr_p_GetReportOptionSchemeDetails( _
       	ByRef return_value As Integer?, _
       	ByVal schemeid As Integer?, _
       	ByRef [error] As String, _
       	ByVal debug As Boolean?, _
       	ByVal connectionStringName As String)  _
       As DataSet
           ' Keeps the caller's connection name and passes no transaction. An empty name falls
           ' back to the default.
           Return pr_p_GetReportOptionSchemeDetails(Nothing, return_value, schemeid, [error], debug, connectionStringName)
       End Function 'pr_p_GetReportOptionSchemeDetails


       ''' <summary>
       ''' This method wraps the stored procedure, pr_p_GetReportOptionSchemeDetails.
       ''' </summary>
       ''' <param name="return_value">Nullable Integer.</param>
       ''' <param name="schemeid">Nullable Integer.</param>
       ''' <param name="error">Nullable String (size = 4000).</param>
       ''' <param name="debug">Nullable Boolean.</param>
       ''' <returns>DataSet</returns>
       ''' <remarks>This method uses the EntLib utilities.</remarks>   
       Public Shared Function pr_p_GetReportOptionSchemeDetails( _
       	transaction As DbTransaction, _
       	ByRef return_value As Integer?, _
       	ByVal schemeid As Integer?, _
       	ByRef [error] As String, _
       	ByVal debug As Boolean?)  _
       As DataSet
           ' Forwards the caller's transaction with Nothing as the connection name.
           Return pr_p_GetReportOptionSchemeDetails(transaction, return_value, schemeid, [error], debug, Nothing)
       End Function 'pr_p_GetReportOptionSchemeDetails

#End Region

   End Class
