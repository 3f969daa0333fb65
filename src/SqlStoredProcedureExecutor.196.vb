' Runs salary-related stored procedures and returns each result as a DataSet, together with the
' procedure's return code and its @error text. Each full-argument method picks an Enterprise
' Library Database from a named connection string, or from ConfigManager's default when no name is
' given. It then builds a stored-procedure command and turns every Nullable argument into a typed
' parameter, or into DBNull when the argument has no value. The command runs either on its own
' connection or inside the caller's transaction. After the call, the return value and error text
' are copied back into the ByRef arguments, but only when the database returned non-null values.
' Shorter overloads pass Nothing for the transaction and/or the connection name and forward to a
' longer form.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs pr_s_getSalaryJournalDeductions for p_orgelementid and p_salarydate. Only this
	''' seven-argument form exists, so callers pass Nothing for transaction to get a self-managed
	''' connection, and Nothing for connectionStringName to get the default database.
	''' </summary>
	Public Shared Function pr_s_getSalaryJournalDeductions(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Dim db As Database
		' An empty string is handled the same as Nothing, so passing "" picks ConfigManager's
		' default connection string name instead of asking the factory for a blank name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The parameter names added below must match the procedure's own parameter names, because
		' the command is a stored-procedure call and its parameters are bound by name.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getSalaryJournalDeductions")
	
		' A ReturnValue parameter receives the integer from the procedure's RETURN statement. It
		' is only read back after execution, in the GetParameterValue check further down.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	
		' An argument without a value is sent as DBNull.Value, so the procedure sees SQL NULL. For
		' example, p_orgelementid = Nothing gives @p_orgElementId = NULL, while 12 gives 12.
		If (p_orgelementid.HasValue) Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		If (p_salarydate.HasValue) Then
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
		Else
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		' @error is InputOutput: the caller's current text is sent in, and whatever the procedure
		' leaves in the parameter is what comes back.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size. With 4000, any returned error
		' text longer than 4000 characters is cut off.
		cmd.Parameters("@error").Size = 4000
	
		' Debug follows the same rule as the other inputs: Nothing becomes NULL, and True or False
		' become 1 or 0.
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		Try
			' The timeout comes from ConfigManager, so every procedure in this class shares one
			' configured limit instead of the provider default.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, the library opens and closes a connection just for this call.
			' With one, the command runs on the transaction's connection, so it sees the caller's
			' uncommitted work and commits or rolls back with it.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' When no return value was produced, the caller's return_value is left as it was
			' before the call.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
	
			' If the procedure leaves @error NULL, the caller's [error] keeps the text it had
			' before the call.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If

			' The DataSet holds one table per result set the procedure emits. The Finally block
			' still runs before control leaves.
			Return ds

		Catch e As Exception
			' Any exception from execution or from reading the outputs goes on to the caller.
			' ByRef arguments not yet assigned at the failing step keep their old values.
			Throw (e)
		Finally
			' The connection is closed only when this method owns it. A connection bound to the
			' caller's transaction must stay open until the caller commits or rolls back. The
			' Nothing and State checks cover the case where the library has already closed or
			' released the connection after ExecuteDataSet.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
	
		End Try
	
	End Function
	
	' get the salary slip
	Public Shared Overloads Function pr_s_getSalarySlip(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		' Forwards with no transaction and no connection name. For example, pr_s_getSalarySlip(rv,
		' 5, d, err, False) runs on its own connection against the default database, with
		' @p_employeeId = 5 and @Debug = 0.
		Return pr_s_getSalarySlip(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	''' <summary>
	''' Runs on its own connection but against the named connection string. Nothing or "" still
	''' falls back to ConfigManager's default.
	''' </summary>
	Public Shared Overloads Function pr_s_getSalarySlip(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		' Nothing as the transaction makes the full overload use ExecuteDataSet without a
		' transaction and close the connection itself.
		Return pr_s_getSalarySlip(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, connectionStringName)
	
	End Function
	
	''' <summary>
	''' Joins the caller's transaction while resolving the Database from the default name. The
	''' command actually runs on the transaction's connection.
	''' </summary>
	Public Shared Overloads Function pr_s_getSalarySlip(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		Return pr_s_getSalarySlip(transaction, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	Public Shared Overloads Function pr_s_getSalarySlip(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is a fixed string, so it must match the database object exactly.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getSalarySlip")
	
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	
		If (p_employeeid.HasValue) Then
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
		Else
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		If (p_salarydate.HasValue) Then
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
		Else
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Error text longer than 4000 characters is truncated on return, as in the other
		' procedures.
		cmd.Parameters("@error").Size = 4000
	
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' The transaction decides both which connection is used and whether the Finally block
			' may close it.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' A caller can check return_value for a procedure-defined status, and keeps its
			' earlier value if none came back.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
	
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If

			Return ds

		Catch e As Exception
			Throw (e)
		Finally
			' When a transaction was given, the connection is left open so the caller can issue
			' more commands before committing.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
	
		End Try
	
	End Function
	
	''' <summary>
	''' Uses no transaction and the default connection string, then forwards to the full
	''' seven-argument form.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipAllowances(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		Return pr_s_getSalarySlipAllowances(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipAllowances(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		' Uses the named connection string on a fresh connection; an empty name means the default.
		Return pr_s_getSalarySlipAllowances(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, connectionStringName)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipAllowances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		' Runs inside the caller's transaction, using the default connection string name.
		Return pr_s_getSalarySlipAllowances(transaction, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	''' <summary>
	''' Same sequence as pr_s_getSalarySlip but calls pr_s_getSalarySlipAllowances, with the same
	''' employee, salary date, error and debug inputs.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipAllowances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getSalarySlipAllowances")
	
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	
		' If p_employeeid is Nothing, @p_employeeId is sent as NULL rather than left out, so the
		' procedure always receives the parameter.
		If (p_employeeid.HasValue) Then
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
		Else
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		If (p_salarydate.HasValue) Then
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
		Else
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Output size for @error, so the returned text fits up to 4000 characters.
		cmd.Parameters("@error").Size = 4000
	
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Choosing the overload here keeps the command inside the caller's transaction when
			' one exists.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
	
			' Copies the procedure's error text back only when it is not NULL.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If

			Return ds

		Catch e As Exception
			Throw (e)
		Finally
			' A self-opened connection is closed here, whether execution succeeded or threw.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
	
		End Try
	
	End Function
	
	''' <summary>
	''' Takes both p_orgelementid and p_employeeid. Either may be Nothing on its own, and each then
	''' becomes NULL for the procedure.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipDeductions(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		Return pr_s_getSalarySlipDeductions(Nothing, return_value, p_orgelementid, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipDeductions(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		' Forwards with a fresh connection on the named connection string.
		Return pr_s_getSalarySlipDeductions(Nothing, return_value, p_orgelementid, p_employeeid, p_salarydate, [error], debug, connectionStringName)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipDeductions(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		' Forwards with the caller's transaction and the default connection string.
		Return pr_s_getSalarySlipDeductions(transaction, return_value, p_orgelementid, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipDeductions(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getSalarySlipDeductions")
	
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	
		' For example, p_orgelementid = Nothing with p_employeeid = 7 sends @p_orgElementId = NULL
		' and @p_employeeId = 7.
		If (p_orgelementid.HasValue) Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		If (p_employeeid.HasValue) Then
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
		Else
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		If (p_salarydate.HasValue) Then
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
		Else
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' As elsewhere, the 4000-character Size is needed for the returned error text to come
		' back.
		cmd.Parameters("@error").Size = 4000
	
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' A self-managed connection is used when transaction is Nothing.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' DBNull leaves the caller's return_value as it was.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
	
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If

			Return ds

		Catch e As Exception
			Throw (e)
		Finally
			' The transaction's connection is never closed here; its owner closes it.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
	
		End Try
	
	End Function
	
	''' <summary>
	''' Uses a new connection on the default database for pr_s_getSalarySlipLoan.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipLoan(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		Return pr_s_getSalarySlipLoan(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipLoan(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		' Uses a new connection on the named database; "" or Nothing falls back to the default.
		Return pr_s_getSalarySlipLoan(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, connectionStringName)
	
	End Function
	
	Public Shared Function pr_s_getSalarySlipLoan(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		' Takes part in the caller's transaction, using the default connection string name.
		Return pr_s_getSalarySlipLoan(transaction, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	''' <summary>
	''' Calls pr_s_getSalarySlipLoan with the same parameter layout and execution steps as
	''' pr_s_getSalarySlipAllowances.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipLoan(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getSalarySlipLoan")
	
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	
		' Employee id maps to @p_employeeId, with Nothing sent as NULL.
		If (p_employeeid.HasValue) Then
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
		Else
			db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		If (p_salarydate.HasValue) Then
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
		Else
			db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A nonzero size is required for the InputOutput error text; longer text is truncated at
		' 4000.
		cmd.Parameters("@error").Size = 4000
	
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
	
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, the library manages the connection for this single execution.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
	
			' The error text is copied back only if the procedure set a non-NULL value.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If

			Return ds

		Catch e As Exception
			Throw (e)
		Finally
			' Closes only connections this call opened itself.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
	
		End Try
	
	End Function
	
	''' <summary>
	''' Passes Nothing for both the transaction and the connection name, so the call runs on its own
	''' connection against the default database.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipTotalAllowance(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		Return pr_s_getSalarySlipTotalAllowance(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
	''' <summary>
	''' Passes Nothing as the transaction and forwards the given connection string name.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipTotalAllowance(ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Return pr_s_getSalarySlipTotalAllowance(Nothing, return_value, p_employeeid, p_salarydate, [error], debug, connectionStringName)
	
	End Function
	
	''' <summary>
	''' Passes the caller's transaction and Nothing as the connection name, so the default name is
	''' used.
	''' </summary>
	Public Shared Function pr_s_getSalarySlipTotalAllowance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_employeeid As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	
		Return pr_s_getSalarySlipTotalAllowance(transaction, return_value, p_employeeid, p_salarydate, [error], debug, Nothing)
	
	End Function
	
End Class
