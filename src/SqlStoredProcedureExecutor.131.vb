' Wraps a set of stored procedures so each one can be called as a shared function that returns a
' DataSet. Each wrapper that does the work follows the same steps. It picks a Database from a
' named connection string, or the configured default. It builds a stored-procedure command with a
' return-value slot, nullable inputs sent as SQL NULL when absent, and InputOutput text
' parameters. It then runs ExecuteDataSet with or without the caller's transaction and copies
' non-NULL outputs back through the ByRef arguments. The shorter overloads pass Nothing for the
' transaction, the connection name or both to the fullest overload of the same name, which decides
' everything from those two values.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "pr_p_GetApplicationForm"

	''' <summary>
	''' Here this procedure has only the full signature, so callers pass the transaction and
	''' connectionStringName themselves. Nothing is accepted for either: Nothing for the transaction
	''' runs on a connection of its own, and Nothing for the name uses the configured default.
	''' </summary>
	Public Shared Function pr_p_GetApplicationForm(transaction As DbTransaction, ByRef return_value As Int32?, loancaseid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		' Both Nothing and "" fall back to ConfigManager.ConnectionStringName. Any other name goes
		' straight to DatabaseFactory, which resolves it from configuration, so a name that is not
		' configured fails here, before any command exists.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The command binds parameters by name, so every name added below has to match a parameter
		' that this stored procedure declares.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicationForm")
		' With ReturnValue direction the incoming return_value is not sent to the server; the slot
		' only receives the integer the procedure RETURNs, which is read back after execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A nullable input with no value is sent as DBNull, so the procedure sees SQL NULL. For
		' example, loancaseid = 42 sends 42, and loancaseid = Nothing sends NULL.
		If (Not (loancaseid) Is Nothing) Then
			db.AddParameter(cmd, "@loancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
		Else
			db.AddParameter(cmd, "@loancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Because @error is InputOutput, the caller's current [error] text is sent in as well, and
		' whatever the procedure leaves in it comes back out afterwards.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Output text is read back into a buffer of this size, so an error message longer than
		' 4000 characters reaches the caller cut short.
		cmd.Parameters("@error").Size = 4000
		If (Not (debug) Is Nothing) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The configured timeout applies only to this command and must be set before
			' ExecuteDataSet runs; a timeout surfaces as an exception from the execute call.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			' Without a transaction, Enterprise Library opens and uses a connection for this call
			' alone. With one, the command runs on the transaction's connection, so its work
			' commits or rolls back together with the caller's other commands.
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If
			' Output and return values are only filled in once every result set has been read, so
			' they are fetched after ExecuteDataSet has returned. The DBNull check leaves the
			' caller's value untouched when the procedure yields NULL.
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' Example: if the caller passes [error] = "none" and the procedure leaves @error NULL,
			' [error] is still "none" afterwards. If the procedure sets it to a message, that
			' message replaces "none".
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			' The DataSet has one DataTable per result set, in the order the procedure produced
			' them, filled by the data adapter under its default table names.
			Return results
		Catch e As Exception
			Throw e
		Finally
			' The connection is closed only when no transaction was given. A transaction's
			' connection belongs to the caller and must stay open until they commit or roll back.
			' The null check covers a failure that happened before any connection was attached.
			If ((transaction Is Nothing) _
						AndAlso ((Not (cmd.Connection) Is Nothing) _
						AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_p_GetApplicationForm

#Region "pr_p_GetAppraisalGridData"

	''' <summary>
	''' No transaction and the default connection string. The ByRef arguments are passed through, so
	''' the outputs set by the full overload still reach this caller.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalGridData(ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetAppraisalGridData(Nothing, return_value, appraisaltypecode, committeeid, orgelementid, [error], debug, Nothing)

	End Function


	''' <summary>
	''' A named connection string but no transaction; an empty name still falls back to the default
	''' inside the full overload.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalGridData(ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_p_GetAppraisalGridData(Nothing, return_value, appraisaltypecode, committeeid, orgelementid, [error], debug, connectionStringName)

	End Function


	''' <summary>
	''' Runs inside the caller's transaction using the default connection name.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalGridData(transaction As DbTransaction, ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetAppraisalGridData(transaction, return_value, appraisaltypecode, committeeid, orgelementid, [error], debug, Nothing)

	End Function


	''' <summary>
	''' Does the work for the three overloads above. Steps and output handling match
	''' pr_p_GetApplicationForm, but the inputs are a type code and two nullable ids.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalGridData(transaction As DbTransaction, ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetAppraisalGridData")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Strings are tested only for Nothing, so "" is sent as an empty string rather than NULL.
		If (Not (appraisaltypecode) Is Nothing) Then
			db.AddParameter(cmd, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
		Else
			db.AddParameter(cmd, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The input code is limited to 10 characters, so a longer code is cut before it is sent.
		' For example, a 12-character code arrives as its first 10 characters.
		cmd.Parameters("@appraisalTypeCode").Size = 10
		If (Not (committeeid) Is Nothing) Then
			db.AddParameter(cmd, "@committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
		Else
			db.AddParameter(cmd, "@committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (Not (orgelementid) Is Nothing) Then
			db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (Not (debug) Is Nothing) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			Return results
		Catch e As Exception
			Throw e
		Finally
			If ((transaction Is Nothing) _
						AndAlso ((Not (cmd.Connection) Is Nothing) _
						AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_p_GetAppraisalGridData

#Region "pr_p_GetAppraisalGridQuery"

	Public Shared Function pr_p_GetAppraisalGridQuery(ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetAppraisalGridQuery(Nothing, return_value, appraisaltypecode, committeeid, orgelementid, return_query, [error], debug, Nothing)

	End Function


	Public Shared Function pr_p_GetAppraisalGridQuery(ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_p_GetAppraisalGridQuery(Nothing, return_value, appraisaltypecode, committeeid, orgelementid, return_query, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_p_GetAppraisalGridQuery(transaction As DbTransaction, ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetAppraisalGridQuery(transaction, return_value, appraisaltypecode, committeeid, orgelementid, return_query, [error], debug, Nothing)

	End Function


	''' <summary>
	''' Same flow as pr_p_GetAppraisalGridData, plus one more InputOutput text parameter that
	''' carries a query string back to the caller.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalGridQuery(transaction As DbTransaction, ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, orgelementid As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetAppraisalGridQuery")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (Not (appraisaltypecode) Is Nothing) Then
			db.AddParameter(cmd, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
		Else
			db.AddParameter(cmd, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		cmd.Parameters("@appraisalTypeCode").Size = 10
		If (Not (committeeid) Is Nothing) Then
			db.AddParameter(cmd, "@committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
		Else
			db.AddParameter(cmd, "@committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (Not (orgelementid) Is Nothing) Then
			db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's return_query goes in as the parameter's input value. It is replaced only if
		' the procedure leaves a non-NULL value, and like @error it is capped at 4000 characters.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		cmd.Parameters("@Return_Query").Size = 4000
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (Not (debug) Is Nothing) Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' Each output has its own DBNull check, so a NULL in one does not stop the others
			' being copied. For example, if @Return_Query is NULL but @error is set, return_query
			' keeps the caller's value and [error] is updated.
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@Return_Query")))) Then
				return_query = db.GetParameterValue(cmd, "@Return_Query")
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			Return results
		Catch e As Exception
			Throw e
		Finally
			' With a caller transaction the connection stays open here too, even when the query or
			' error output was read successfully.
			If ((transaction Is Nothing) _
						AndAlso ((Not (cmd.Connection) Is Nothing) _
						AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_p_GetAppraisalGridQuery

#Region "pr_p_GetAppraisalTypeId"

	''' <summary>
	''' A single nullable case id plus the shared return-value, error and debug parameters, exposed
	''' through the usual four overloads.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalTypeId(ByRef return_value As Int32?, loancaseid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetAppraisalTypeId(Nothing, return_value, loancaseid, [error], debug, Nothing)

	End Function


	Public Shared Function pr_p_GetAppraisalTypeId(ByRef return_value As Int32?, loancaseid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_p_GetAppraisalTypeId(Nothing, return_value, loancaseid, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_p_GetAppraisalTypeId(transaction As DbTransaction, ByRef return_value As Int32?, loancaseid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetAppraisalTypeId(transaction, return_value, loancaseid, [error], debug, Nothing)

	End Function


	''' <summary>
	''' Builds and runs the command in the same order as pr_p_GetApplicationForm, with the case id
	''' sent as NULL when it has no value.
	''' </summary>
	Public Shared Function pr_p_GetAppraisalTypeId(transaction As DbTransaction, ByRef return_value As Int32?, loancaseid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetAppraisalTypeId")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (Not (loancaseid) Is Nothing) Then
			db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
		Else
			db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (Not (debug) Is Nothing) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			Return results
		Catch e As Exception
			Throw e
		Finally
			If ((transaction Is Nothing) _
						AndAlso ((Not (cmd.Connection) Is Nothing) _
						AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_p_GetAppraisalTypeId

#Region "pr_p_GetBrCommitteeMemDet"

	''' <summary>
	''' A single nullable committee id, again through four overloads that differ only in transaction
	''' and connection name.
	''' </summary>
	Public Shared Function pr_p_GetBrCommitteeMemDet(ByRef return_value As Int32?, p_committeeid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetBrCommitteeMemDet(Nothing, return_value, p_committeeid, [error], debug, Nothing)

	End Function


	Public Shared Function pr_p_GetBrCommitteeMemDet(ByRef return_value As Int32?, p_committeeid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_p_GetBrCommitteeMemDet(Nothing, return_value, p_committeeid, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_p_GetBrCommitteeMemDet(transaction As DbTransaction, ByRef return_value As Int32?, p_committeeid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetBrCommitteeMemDet(transaction, return_value, p_committeeid, [error], debug, Nothing)

	End Function


	Public Shared Function pr_p_GetBrCommitteeMemDet(transaction As DbTransaction, ByRef return_value As Int32?, p_committeeid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetBrCommitteeMemDet")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (Not (p_committeeid) Is Nothing) Then
			db.AddParameter(cmd, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
		Else
			db.AddParameter(cmd, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (Not (debug) Is Nothing) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			Return results
		Catch e As Exception
			Throw e
		Finally
			If ((transaction Is Nothing) _
						AndAlso ((Not (cmd.Connection) Is Nothing) _
						AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_p_GetBrCommitteeMemDet

#Region "pr_p_GetCheckForPreviousActivity"

	''' <summary>
	''' The arguments run loancaseid, committeeid, appraisaltypecode, an order unlike the grid
	''' methods, so positional calls must follow it. This overload and the two below forward to the
	''' eight-argument overload, with Nothing standing in for the transaction and/or connection
	''' name.
	''' </summary>
	Public Shared Function pr_p_GetCheckForPreviousActivity(ByRef return_value As Int32?, loancaseid As Int32?, committeeid As Int32?, appraisaltypecode As String, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetCheckForPreviousActivity(Nothing, return_value, loancaseid, committeeid, appraisaltypecode, [error], debug, Nothing)

	End Function


	''' <summary>
	''' No transaction; an empty or Nothing connectionStringName still means the configured default.
	''' </summary>
	Public Shared Function pr_p_GetCheckForPreviousActivity(ByRef return_value As Int32?, loancaseid As Int32?, committeeid As Int32?, appraisaltypecode As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_p_GetCheckForPreviousActivity(Nothing, return_value, loancaseid, committeeid, appraisaltypecode, [error], debug, connectionStringName)

	End Function


	''' <summary>
	''' Runs inside the caller's transaction using the default connection name; the ByRef outputs
	''' pass straight through.
	''' </summary>
	Public Shared Function pr_p_GetCheckForPreviousActivity(transaction As DbTransaction, ByRef return_value As Int32?, loancaseid As Int32?, committeeid As Int32?, appraisaltypecode As String, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_p_GetCheckForPreviousActivity(transaction, return_value, loancaseid, committeeid, appraisaltypecode, [error], debug, Nothing)

	End Function

#End Region ' pr_p_GetCheckForPreviousActivity

End Class
