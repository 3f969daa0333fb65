' Wraps loan-related SQL Server stored procedures as shared functions that return the procedure's
' result sets as a DataSet and pass scalar outputs back through ByRef arguments. Most procedures
' have shorter overloads that fill in Nothing for the transaction, the connection string name or
' both, and forward to the overload that takes both. That overload resolves a Database from the
' given connection string name, falling back to ConfigManager.ConnectionStringName when the name
' is Nothing or empty. It then builds the stored procedure command, binding each Nothing argument
' as DBNull, and runs it inside the caller's transaction when one is given. Afterwards it copies
' back the return code and any non-null output strings, and it closes a still-open connection only
' when no transaction was passed, so a caller that supplies a transaction keeps control of that
' connection and of commit or rollback.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs pr_p_GetLoanAnnexList for one loan case id. return_value and [error] are overwritten
	''' only when the procedure yields non-null values for them; otherwise the caller's values stay
	''' as they were on entry.
	''' </summary>
	Public Shared Function pr_p_GetLoanAnnexList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal p_loancaseid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
			
        Dim database As Database

        ' String.IsNullOrEmpty treats Nothing and "" alike, so either one selects the configured
        ' default name. Any other text is handed to CreateDatabase unchanged as the connection
        ' string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' GetStoredProcCommand gives a stored-procedure command, so the parameters added below are
        ' bound by name rather than built into SQL text.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_p_GetLoanAnnexList")

		' The return code uses ParameterDirection.ReturnValue. The value passed here is only the
		' parameter's starting value; what is read back after execution is the procedure's RETURN
		' status.
		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing id is bound as DBNull.Value, so the procedure receives SQL NULL rather than an
		' unset parameter value.
		If p_loancaseid  Is Nothing Then
			database.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
		End If
		' @error is InputOutput, so whatever text the caller holds in [error] is sent in, and the
		' procedure may replace it.
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output string needs an explicit Size. 4000 caps how much error text
		' can come back; a longer message is returned as only its first 4000 characters.
		command.Parameters("@error").Size = 4000
		If debug  Is Nothing Then
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If

		Try
			' The timeout is read from ConfigManager on every call and is set before execution, so
			' it governs the ExecuteDataSet below.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim result As DataSet

			' Without a transaction, the Database opens and manages its own connection. With one,
			' the command runs on the transaction's connection, so the procedure sees work already
			' done but not yet committed in that transaction.
			If transaction Is Nothing Then
				result = database.ExecuteDataSet(command)
			Else
				result = database.ExecuteDataSet(command, transaction)
			End If


			' Output parameters are read only after ExecuteDataSet has finished. A DBNull status
			' leaves return_value untouched, so a caller that passed 5 still holds 5 in that case.
			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' The error text follows the same rule: a NULL @error keeps the caller's original
			' string instead of replacing it with Nothing.
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' This cleanup runs after both success and failure, but only when no transaction was
			' supplied, because closing a transaction's connection would end the caller's unit of
			' work. The IsNot Nothing test covers a command that has no Connection assigned.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, and forwards every other argument
	''' unchanged to the full overload.
	''' </summary>
	Public Shared Function pr_p_GetLoanAttDocs(ByRef return_value As System.Nullable (Of Integer), ByVal p_loandocumentid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanAttDocs(Nothing, return_value, p_loandocumentid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Adds an explicit connection string name. An empty name still falls back to the configured
	''' default inside the full overload.
	''' </summary>
	Public Shared Function pr_p_GetLoanAttDocs(ByRef return_value As System.Nullable (Of Integer), ByVal p_loandocumentid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanAttDocs(Nothing, return_value, p_loandocumentid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction with the default connection string name. The
	''' transaction's connection is left open afterwards.
	''' </summary>
	Public Shared Function pr_p_GetLoanAttDocs(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal p_loandocumentid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanAttDocs(transaction, return_value, p_loandocumentid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_p_GetLoanAttDocs(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal p_loandocumentid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
			
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = database.GetStoredProcCommand("pr_p_GetLoanAttDocs")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing document id goes to the procedure as SQL NULL, so the result depends on how
		' the procedure handles a missing id.
		If p_loandocumentid  Is Nothing Then
			database.AddParameter(command, "@p_LoanDocumentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@p_LoanDocumentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loandocumentid)
		End If
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug  Is Nothing Then
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim result As DataSet

			' The transaction argument alone decides whether the command joins an existing
			' connection or runs on one the Database manages itself.
			If transaction Is Nothing Then
				result = database.ExecuteDataSet(command)
			Else
				result = database.ExecuteDataSet(command, transaction)
			End If


			' return_value and [error] are read back only after execution; each keeps its incoming
			' value when the procedure returns NULL for it.
			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' The open connection is closed only in the no-transaction case. A caller-supplied
			' transaction keeps its connection open for later calls.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string. The appraisal type code and employee
	''' id pass straight through to the full overload.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseAppraisalCommitteeGridData(ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal employeeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseAppraisalCommitteeGridData(Nothing, return_value, appraisaltypecode, employeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Uses an explicit connection string name and no transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseAppraisalCommitteeGridData(ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal employeeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanCaseAppraisalCommitteeGridData(Nothing, return_value, appraisaltypecode, employeeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction and resolves the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseAppraisalCommitteeGridData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal employeeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseAppraisalCommitteeGridData(transaction, return_value, appraisaltypecode, employeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Filters by an appraisal type code string and an employee id. The code is the only string
	''' input among these procedures that carries a fixed size.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseAppraisalCommitteeGridData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal employeeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
			
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = database.GetStoredProcCommand("pr_p_GetLoanCaseAppraisalCommitteeGridData")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' appraisaltypecode is a String, so Nothing is tested directly. An empty string is not
		' Nothing, so it is sent as an empty value rather than as NULL.
		If appraisaltypecode  Is Nothing Then
			database.AddParameter(command, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
		End If
		' Size is set after either branch, so it also applies in the DBNull case. A longer code,
		' for example 12 characters, reaches the procedure as its first 10 characters.
		command.Parameters("@appraisalTypeCode").Size = 10
		If employeeid  Is Nothing Then
			database.AddParameter(command, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, employeeid)
		End If
		' The InputOutput error text is bound as in the other procedures, with the same
		' 4000-character cap set on the next line.
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug  Is Nothing Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim result As DataSet

			' Execution switches between the plain and the transactional ExecuteDataSet according
			' to whether a transaction was passed.
			If transaction Is Nothing Then
				result = database.ExecuteDataSet(command)
			Else
				result = database.ExecuteDataSet(command, transaction)
			End If


			' Both outputs are guarded against DBNull before the CType conversion, so a NULL never
			' overwrites the caller's value with Nothing.
			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Connection cleanup is skipped whenever the caller owns the transaction.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, and forwards the three ids unchanged.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowData(ByRef return_value As System.Nullable (Of Integer), ByVal p_loancaseid As System.Nullable (Of Integer), ByVal p_committeeid As System.Nullable (Of Integer), ByVal p_appraisaltypeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseFlowData(Nothing, return_value, p_loancaseid, p_committeeid, p_appraisaltypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Uses an explicit connection string name and no transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowData(ByRef return_value As System.Nullable (Of Integer), ByVal p_loancaseid As System.Nullable (Of Integer), ByVal p_committeeid As System.Nullable (Of Integer), ByVal p_appraisaltypeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanCaseFlowData(Nothing, return_value, p_loancaseid, p_committeeid, p_appraisaltypeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction and resolves the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal p_loancaseid As System.Nullable (Of Integer), ByVal p_committeeid As System.Nullable (Of Integer), ByVal p_appraisaltypeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseFlowData(transaction, return_value, p_loancaseid, p_committeeid, p_appraisaltypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Takes three optional integer filters, loan case, committee and appraisal type. Each one
	''' becomes its own Int32 input parameter.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal p_loancaseid As System.Nullable (Of Integer), ByVal p_committeeid As System.Nullable (Of Integer), ByVal p_appraisaltypeid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
			
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = database.GetStoredProcCommand("pr_p_GetLoanCaseFlowData")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each id is tested on its own, so any combination of them can be NULL. For example, case
		' 7 with no committee and no appraisal type sends 7, NULL, NULL.
		If p_loancaseid  Is Nothing Then
			database.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
		End If
		If p_committeeid  Is Nothing Then
			database.AddParameter(command, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
		End If
		If p_appraisaltypeid  Is Nothing Then
			database.AddParameter(command, "@p_AppraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@p_AppraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_appraisaltypeid)
		End If
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug  Is Nothing Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim result As DataSet

			' Execution, output read-back and cleanup below follow the same pattern as the other
			' full overloads.
			If transaction Is Nothing Then
				result = database.ExecuteDataSet(command)
			Else
				result = database.ExecuteDataSet(command, transaction)
			End If


			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' The open connection is closed here only when this method executed without a caller
			' transaction.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string. return_query is passed by reference
	''' so the generated text can come back to the caller.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowSearchQuery(ByRef return_value As System.Nullable (Of Integer), ByVal orgelementid As System.Nullable (Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseFlowSearchQuery(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Uses an explicit connection string name and no transaction, and still returns return_query
	''' through ByRef.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowSearchQuery(ByRef return_value As System.Nullable (Of Integer), ByVal orgelementid As System.Nullable (Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanCaseFlowSearchQuery(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowSearchQuery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal orgelementid As System.Nullable (Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseFlowSearchQuery(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Returns a DataSet and, in addition, a text result through return_query, so this procedure
	''' has two InputOutput strings besides the return code.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseFlowSearchQuery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal orgelementid As System.Nullable (Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
			
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = database.GetStoredProcCommand("pr_p_GetLoanCaseFlowSearchQuery")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If orgelementid  Is Nothing Then
			database.AddParameter(command, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		End If
		' @Return_Query is InputOutput, so the caller's current return_query text is sent in, and
		' the procedure may replace it.
		database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		' As with @error, the 4000 Size limits the returned query text to its first 4000
		' characters.
		command.Parameters("@Return_Query").Size = 4000
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug  Is Nothing Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim result As DataSet

			' The choice of connection follows the transaction argument, exactly as in the other
			' procedures.
			If transaction Is Nothing Then
				result = database.ExecuteDataSet(command)
			Else
				result = database.ExecuteDataSet(command, transaction)
			End If


			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' return_query is overwritten only when the procedure yields a non-null value;
			' otherwise it keeps whatever the caller passed in.
			If Not IsDBNull(database.GetParameterValue(command, "@Return_Query")) Then
				return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection opened without a caller transaction is closed, on both success and
			' failure.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, forwarding the appraisal type code,
	''' committee id and loan case id to the overload that takes both.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseStatusquery(ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal committeeid As System.Nullable (Of Integer), ByVal loancaseid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseStatusquery(Nothing, return_value, appraisaltypecode, committeeid, loancaseid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Uses an explicit connection string name and no transaction; Nothing for the transaction
	''' means the connection is managed and closed inside the call.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseStatusquery(ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal committeeid As System.Nullable (Of Integer), ByVal loancaseid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanCaseStatusquery(Nothing, return_value, appraisaltypecode, committeeid, loancaseid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction. Passing Nothing as the name makes the full overload
	''' resolve the configured default connection string.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseStatusquery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable (Of Integer), ByVal appraisaltypecode As String, ByVal committeeid As System.Nullable (Of Integer), ByVal loancaseid As System.Nullable (Of Integer), ByRef [error] As String, ByVal debug As System.Nullable (Of Boolean)) As DataSet
		Return pr_p_GetLoanCaseStatusquery(transaction, return_value, appraisaltypecode, committeeid, loancaseid, [error], debug, Nothing)
	End Function


End Class
