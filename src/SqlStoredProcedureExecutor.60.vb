' Runs a set of named stored procedures through the Enterprise Library data block, taking typed
' nullable arguments and returning the result sets as a DataSet along with any output values. Each
' procedure has a group of overloads that differ only in whether a DbTransaction and a connection
' string name are supplied. The shorter overloads pass Nothing for whatever they lack and forward
' to the longest overload, which does the work. That overload picks the database, builds a
' stored-procedure command, binds every argument with Nothing turned into a database NULL,
' executes inside or outside the caller's transaction, copies non-NULL outputs into the ByRef
' arguments, and closes a still-open connection only when no transaction was given. No state is
' shared between calls, since every call creates its own Database and command.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs the procedure outside any transaction against the named connection string by forwarding
	''' to the full overload with transaction set to Nothing. The ByRef arguments are passed
	''' straight through, so values the full overload writes back reach this caller too.
	''' </summary>
	Public Shared Function pr_b_UpdateLedgerAgentClientBalance(ByRef return_value As Nullable(Of Int32), ByVal agentclientid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_ledgeragentclientid As Nullable(Of Int32), ByRef return_query As String, ByVal p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_UpdateLedgerAgentClientBalance(Nothing, return_value, agentclientid, p_transactiondate, p_ledgeragentclientid, return_query, p_isnestedcalling, [error], debug, connectionStringName)
		Return _result
	End Function

	''' <summary>
	''' Joins the caller's transaction and passes Nothing as the connection name, so the full
	''' overload falls back to ConfigManager.ConnectionStringName.
	''' </summary>
	Public Shared Function pr_b_UpdateLedgerAgentClientBalance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal agentclientid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_ledgeragentclientid As Nullable(Of Int32), ByRef return_query As String, ByVal p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_UpdateLedgerAgentClientBalance(transaction, return_value, agentclientid, p_transactiondate, p_ledgeragentclientid, return_query, p_isnestedcalling, [error], debug, Nothing)
		Return _result
	End Function

	Public Shared Function pr_b_UpdateLedgerAgentClientBalance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal agentclientid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_ledgeragentclientid As Nullable(Of Int32), ByRef return_query As String, ByVal p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _db As Database
		' A null or empty name selects ConfigManager.ConnectionStringName; any other value is used
		' as the configuration entry name as given.
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command text is only the procedure name, so each parameter name bound below has to
		' match a parameter declared by that procedure.
		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_b_UpdateLedgerAgentClientBalance")

		' With ReturnValue direction the value passed in is not sent; the slot only receives the
		' procedure's integer return status after execution.
		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Every nullable input follows the same pattern: a value is bound as it is, and Nothing
		' becomes DBNull.Value so the procedure receives SQL NULL. For example, agentclientid =
		' Nothing sends @AgentClientId = NULL.
		If agentclientid IsNot Nothing Then
			_db.AddParameter(_cmd, "@AgentClientId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, agentclientid)
		Else
			_db.AddParameter(_cmd, "@AgentClientId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_transactiondate IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else
			_db.AddParameter(_cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_ledgeragentclientid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_LedgerAgentClientId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_ledgeragentclientid)
		Else
			_db.AddParameter(_cmd, "@p_LedgerAgentClientId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' InputOutput: the caller's current return_query text goes in, and whatever the procedure
		' leaves in @Return_Query is read back after execution.
		_db.AddParameter(_cmd, "@Return_Query", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		' An output string needs an explicit size to hold the returned value. Setting 4000 means
		' the procedure can hand back up to 4000 characters, however short the text passed in was.
		_cmd.Parameters("@Return_Query").Size = 4000

		If p_isnestedcalling IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_isNestedCalling", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_isnestedcalling)
		Else
			_db.AddParameter(_cmd, "@p_isNestedCalling", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error follows the @Return_Query pattern: it is sent in, capped at 4000 characters, and
		' copied back only if execution completes without throwing.
		_db.AddParameter(_cmd, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		If debug IsNot Nothing Then
			_db.AddParameter(_cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim _dataSet As DataSet
		Try
			' The timeout is read from ConfigManager on every call, so a changed setting affects
			' the next call without any other change here.
			_cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction the data block supplies the connection itself. With one, the
			' command runs on that transaction, so its changes commit or roll back with the
			' caller's other statements.
			If transaction Is Nothing Then
				_dataSet = _db.ExecuteDataSet(_cmd)
			Else
				_dataSet = _db.ExecuteDataSet(_cmd, transaction)
			End If


			' Outputs are read only after ExecuteDataSet has finished filling the DataSet, when
			' the output parameters hold their final values. A NULL output leaves the ByRef
			' argument as it was. For example, if [error] is "x" going in and the procedure sets
			' @error to NULL, the caller still sees "x".
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")))) Then
				' CType converts the boxed integer into the nullable Int32 that the caller's
				' variable holds.
				return_value = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Int32?)
			End If
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")))) Then
				return_query = CStr(_db.GetParameterValue(_cmd, "@Return_Query"))
			End If
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@error")))) Then
				[error] = CStr(_db.GetParameterValue(_cmd, "@error"))
			End If
			' Returning from inside Try still runs the Finally block before control leaves the
			' method.
			Return _dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' Only the path without a transaction closes the connection, because a transaction's
			' connection belongs to the caller, who must commit or roll back and then close it.
			' The two checks skip a command that never received a connection and one that is
			' already closed.
			If transaction Is Nothing Then
				If (_cmd.Connection IsNot Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open) Then
					_cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Shortest form: no transaction and the configured default connection, since both are
	''' forwarded as Nothing.
	''' </summary>
	Public Shared Function pr_b_getAccNoAndName(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccNoAndName(Nothing, return_value, p_accountid, [error], debug, Nothing)
		Return _result
	End Function


	''' <summary>
	''' Named connection without a transaction; an empty or null name still falls back to the
	''' default.
	''' </summary>
	Public Shared Function pr_b_getAccNoAndName(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccNoAndName(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
		Return _result
	End Function

	''' <summary>
	''' Runs inside the caller's transaction using the default connection name.
	''' </summary>
	Public Shared Function pr_b_getAccNoAndName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccNoAndName(transaction, return_value, p_accountid, [error], debug, Nothing)
		Return _result
	End Function

	Public Shared Function pr_b_getAccNoAndName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_b_getAccNoAndName")

		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' An account id of Nothing sends @p_accountId = NULL; the procedure decides what NULL
		' means.
		If p_accountid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_accountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			_db.AddParameter(_cmd, "@p_accountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error is sent with the caller's current text and read back, up to 4000 characters.
		_db.AddParameter(_cmd, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		If debug IsNot Nothing Then
			_db.AddParameter(_cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim _dataSet As DataSet
		Try
			_cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				_dataSet = _db.ExecuteDataSet(_cmd)
			Else
				_dataSet = _db.ExecuteDataSet(_cmd, transaction)
			End If


			' Outputs are copied only after a successful execution. If ExecuteDataSet throws,
			' return_value and [error] keep the values the caller passed.
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")))) Then
				return_value = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Int32?)
			End If
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@error")))) Then
				[error] = CStr(_db.GetParameterValue(_cmd, "@error"))
			End If
			Return _dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' Connection cleanup applies only to calls made without a transaction, as in the other
			' procedures.
			If transaction Is Nothing Then
				If (_cmd.Connection IsNot Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open) Then
					_cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Forwards with no transaction and the default connection; all three ids and debug pass
	''' through unchanged.
	''' </summary>
	Public Shared Function pr_b_getAccountHeadIdMappedToTemplet(ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccountHeadIdMappedToTemplet(Nothing, return_value, p_templetreportrowid, p_templetcolumnsid, p_accountheadid, [error], debug, Nothing)
		Return _result
	End Function


	''' <summary>
	''' Same as above, but on the named connection.
	''' </summary>
	Public Shared Function pr_b_getAccountHeadIdMappedToTemplet(ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccountHeadIdMappedToTemplet(Nothing, return_value, p_templetreportrowid, p_templetcolumnsid, p_accountheadid, [error], debug, connectionStringName)
		Return _result
	End Function

	''' <summary>
	''' Joins the caller's transaction on the default connection.
	''' </summary>
	Public Shared Function pr_b_getAccountHeadIdMappedToTemplet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccountHeadIdMappedToTemplet(transaction, return_value, p_templetreportrowid, p_templetcolumnsid, p_accountheadid, [error], debug, Nothing)
		Return _result
	End Function

	Public Shared Function pr_b_getAccountHeadIdMappedToTemplet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_b_getAccountHeadIdMappedToTemplet")

		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each id is tested on its own, so any mix can be NULL. For example, p_accountheadid = 7
		' with the other two Nothing sends @p_templetReportRowId = NULL, @p_templetColumnsId =
		' NULL and @p_accountHeadId = 7.
		If p_templetreportrowid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_templetReportRowId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportrowid)
		Else
			_db.AddParameter(_cmd, "@p_templetReportRowId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_templetcolumnsid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_templetColumnsId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_templetcolumnsid)
		Else
			_db.AddParameter(_cmd, "@p_templetColumnsId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_accountheadid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			_db.AddParameter(_cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' In-out error text with a 4000-character buffer, copied back only when non-NULL.
		_db.AddParameter(_cmd, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		If debug IsNot Nothing Then
			_db.AddParameter(_cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim _dataSet As DataSet
		Try
			_cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				_dataSet = _db.ExecuteDataSet(_cmd)
			Else
				_dataSet = _db.ExecuteDataSet(_cmd, transaction)
			End If


			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")))) Then
				return_value = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Int32?)
			End If
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@error")))) Then
				[error] = CStr(_db.GetParameterValue(_cmd, "@error"))
			End If
			Return _dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' A supplied transaction keeps its connection open for the caller's later commands.
			If transaction Is Nothing Then
				If (_cmd.Connection IsNot Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open) Then
					_cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Forwards with no transaction and the default connection.
	''' </summary>
	Public Shared Function pr_b_getAccountNumber(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccountNumber(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
		Return _result
	End Function


	''' <summary>
	''' Forwards on the named connection without a transaction.
	''' </summary>
	Public Shared Function pr_b_getAccountNumber(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccountNumber(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
		Return _result
	End Function

	''' <summary>
	''' Forwards into the caller's transaction on the default connection.
	''' </summary>
	Public Shared Function pr_b_getAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccountNumber(transaction, return_value, p_accountheadid, [error], debug, Nothing)
		Return _result
	End Function

	Public Shared Function pr_b_getAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim _db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_b_getAccountNumber")

		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_accountheadid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			_db.AddParameter(_cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		_db.AddParameter(_cmd, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		If debug IsNot Nothing Then
			_db.AddParameter(_cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim _dataSet As DataSet
		Try
			_cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				_dataSet = _db.ExecuteDataSet(_cmd)
			Else
				_dataSet = _db.ExecuteDataSet(_cmd, transaction)
			End If


			' A NULL return status leaves return_value as the caller set it, since it is only
			' assigned when a value comes back.
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")))) Then
				return_value = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Int32?)
			End If
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@error")))) Then
				[error] = CStr(_db.GetParameterValue(_cmd, "@error"))
			End If
			Return _dataSet
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (_cmd.Connection IsNot Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open) Then
					_cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' This procedure has no error or debug parameters, so only the return status comes back
	''' besides the DataSet.
	''' </summary>
	Public Shared Function pr_b_getAccounts(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_select_criteria As String, ByVal rowcount As Nullable(Of Int32)) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccounts(Nothing, return_value, p_accountheadid, p_select_criteria, rowcount, Nothing)
		Return _result
	End Function


	''' <summary>
	''' Named-connection form without a transaction.
	''' </summary>
	Public Shared Function pr_b_getAccounts(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_select_criteria As String, ByVal rowcount As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccounts(Nothing, return_value, p_accountheadid, p_select_criteria, rowcount, connectionStringName)
		Return _result
	End Function

	''' <summary>
	''' Transaction form on the default connection.
	''' </summary>
	Public Shared Function pr_b_getAccounts(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_select_criteria As String, ByVal rowcount As Nullable(Of Int32)) As DataSet

		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAccounts(transaction, return_value, p_accountheadid, p_select_criteria, rowcount, Nothing)
		Return _result
	End Function

	''' <summary>
	''' Binds an account head id, a criteria string and a row count; no parameter other than the
	''' return status is read back.
	''' </summary>
	Public Shared Function pr_b_getAccounts(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_select_criteria As String, ByVal rowcount As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
		Dim _db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_b_getAccounts")

		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_accountheadid IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			_db.AddParameter(_cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The test is IsNot Nothing, so only Nothing becomes NULL; any other string, including a
		' blank one, is sent as text.
		If p_select_criteria IsNot Nothing Then
			_db.AddParameter(_cmd, "@p_select_criteria", DbType.[AnsiString], ParameterDirection.Input, "", DataRowVersion.Current, p_select_criteria)
		Else
			_db.AddParameter(_cmd, "@p_select_criteria", DbType.[AnsiString], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Fixes the declared length of the criteria parameter at 1000 characters for whichever
		' value was bound above.
		_cmd.Parameters("@p_select_criteria").Size = 1000

		' A rowcount of Nothing sends @rowCount = NULL, leaving the procedure to apply its own
		' handling.
		If rowcount IsNot Nothing Then
			_db.AddParameter(_cmd, "@rowCount", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, rowcount)
		Else
			_db.AddParameter(_cmd, "@rowCount", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim _dataSet As DataSet
		Try
			_cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				_dataSet = _db.ExecuteDataSet(_cmd)
			Else
				_dataSet = _db.ExecuteDataSet(_cmd, transaction)
			End If


			' Only the return status is copied back; the rows come back in the DataSet.
			If (Not (IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")))) Then
				return_value = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Int32?)
			End If
			Return _dataSet
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (_cmd.Connection IsNot Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open) Then
					_cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Forwards with no transaction and the default connection; return_value goes by reference so
	''' the status comes back to the caller.
	''' </summary>
	Public Shared Function pr_b_getAgentDataForExport(ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32)) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAgentDataForExport(Nothing, return_value, p_agentid, Nothing)
		Return _result
	End Function


	''' <summary>
	''' Forwards on the named connection without a transaction.
	''' </summary>
	Public Shared Function pr_b_getAgentDataForExport(ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAgentDataForExport(Nothing, return_value, p_agentid, connectionStringName)
		Return _result
	End Function

	''' <summary>
	''' Forwards into the caller's transaction with Nothing as the connection name, so the default
	''' configured name is used.
	''' </summary>
	Public Shared Function pr_b_getAgentDataForExport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32)) As DataSet

		Dim _result As DataSet = SqlStoredProcedureExecutor.pr_b_getAgentDataForExport(transaction, return_value, p_agentid, Nothing)
		Return _result
	End Function


End Class
