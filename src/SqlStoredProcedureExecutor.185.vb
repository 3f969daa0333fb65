' Each stored procedure gets a set of shared wrapper functions. The overloads without a
' transaction or connection string name pass Nothing for what they lack and forward to the
' overload that takes both. That overload picks the Enterprise Library Database and builds a
' stored-procedure command, turning absent arguments into DBNull. It then runs the command into a
' DataSet and copies non-null return and output values back through the ByRef arguments. It closes
' the connection itself only when no transaction was supplied.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	''' <summary>pr_s_GetStepWiseList</summary>
	Public Shared Function pr_s_GetStepWiseList( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' Nothing and an empty string both fall back to the configured default name, so passing ""
		' behaves like omitting the argument.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command is built before any parameters are added, and parameters must all be
		' attached before execution because the procedure binds them by name.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetStepWiseList")
		' For a ReturnValue parameter the supplied value is never sent to the server, so whatever
		' return_value holds on entry only matters if the procedure yields DBNull, in which case
		' it is left unchanged.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' InputOutput means the caller's current error text travels in as well as coming back out;
		' a Nothing string is handed to AddParameter as is rather than converted to DBNull like
		' the nullable arguments below.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit size so the provider can allocate
		' room for the returned text; 4000 characters is the most the procedure can hand back
		' here.
		cmd.Parameters("@error").Size = 4000

		' An unset Nullable(Of Boolean) is sent as DBNull so the procedure sees SQL NULL rather
		' than False, which leaves any default handling to the procedure.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout is set inside the Try so that the Finally block still closes an opened
			' connection if anything after this point throws.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim result As DataSet
			' Without a transaction the Database object opens its own connection for the call;
			' with one, the command runs on the transaction's connection and inside its scope.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If
			' Output and return values are only populated after execution has finished, so these
			' reads must follow ExecuteDataSet; a DBNull result keeps the caller's previous value
			' instead of overwriting it.
			If Not IsDBNull((db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' The returned text is copied back only when the procedure actually set it; if the
			' procedure left it NULL, the caller keeps the string it passed in.
			If Not IsDBNull((db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' A connection belonging to a caller's transaction is never closed here, because the
			' caller owns it and may still need it to commit, roll back or run further commands.
			If transaction Is Nothing Then
			' The null and Open checks keep the close from failing when the connection was never
			' opened, for example when the factory call succeeded but execution threw early.
			If ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open)) Then
				cmd.Connection.Close()
			End If
		End If
		End Try
	End Function

	''' <summary>pr_s_GetloadSearchDeductions</summary>
	Public Shared Function pr_s_GetloadSearchDeductions( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_loanid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Convenience form that runs outside any transaction on the default configured connection,
		' by forwarding Nothing for both to the full overload.
		Return pr_s_GetloadSearchDeductions(Nothing, return_value, p_loanid, [error], debug, Nothing)
	End Function

	''' <summary>pr_s_GetloadSearchDeductions</summary>
	Public Shared Function pr_s_GetloadSearchDeductions( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_loanid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Uses the named connection string but no transaction, so the full overload will manage
		' and close its own connection.
		Return pr_s_GetloadSearchDeductions(Nothing, return_value, p_loanid, [error], debug, connectionStringName)
	End Function

	''' <summary>pr_s_GetloadSearchDeductions</summary>
	Public Shared Function pr_s_GetloadSearchDeductions( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_loanid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Joins the caller's transaction on the default connection string; the caller stays
		' responsible for committing and closing.
		Return pr_s_GetloadSearchDeductions(transaction, return_value, p_loanid, [error], debug, Nothing)
	End Function

	''' <summary>pr_s_GetloadSearchDeductions</summary>
	Public Shared Function pr_s_GetloadSearchDeductions( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_loanid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Same default-connection rule as elsewhere: a Nothing or empty name resolves to
		' ConfigManager.ConnectionStringName.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetloadSearchDeductions")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A loan id of Nothing is sent as SQL NULL, so the procedure receives NULL for the id
		' instead of 0.
		If p_loanid.HasValue Then
			db.AddParameter(cmd, "@p_loanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanid)
		Else
			db.AddParameter(cmd, "@p_loanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Added after the loan id and before the debug flag; order does not affect binding by name
		' but mirrors the procedure's parameter list.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			' This procedure's flag is named "@Debug" with a capital D, unlike the other wrappers,
			' so a search for "@debug" will not find it.
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim result As DataSet
			' Choosing between the two ExecuteDataSet overloads is what decides who owns the
			' connection lifetime, and the Finally block below relies on the same test.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If
			' Only the return value and error text are read back; the loan id is input-only and
			' comes back unchanged.
			If Not IsDBNull((db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull((db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Mirrors the execution branch: connections opened for a standalone call are closed
			' here, transaction connections are left open.
			If transaction Is Nothing Then
			If ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open)) Then
				cmd.Connection.Close()
			End If
		End If
		End Try
	End Function

	''' <summary>pr_s_PayOff</summary>
	Public Shared Function pr_s_PayOff( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal s_salarydate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Shortest form for the pay-off query: no transaction and the configured default
		' connection.
		Return pr_s_PayOff(Nothing, return_value, s_salarydate, [error], debug, Nothing)
	End Function

	''' <summary>pr_s_PayOff</summary>
	Public Shared Function pr_s_PayOff( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal s_salarydate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Forwards with an explicit connection string name and no transaction.
		Return pr_s_PayOff(Nothing, return_value, s_salarydate, [error], debug, connectionStringName)
	End Function

	''' <summary>pr_s_PayOff</summary>
	Public Shared Function pr_s_PayOff( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal s_salarydate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction using the default connection string.
		Return pr_s_PayOff(transaction, return_value, s_salarydate, [error], debug, Nothing)
	End Function

	''' <summary>pr_s_PayOff</summary>
	Public Shared Function pr_s_PayOff( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal s_salarydate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is passed as a literal, so renaming it in the database requires
		' changing this string.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_PayOff")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A missing salary date goes to the server as NULL; a supplied DateTime is sent with
		' DbType.DateTime, so its time-of-day part is included as well.
		If s_salarydate.HasValue Then
			db.AddParameter(cmd, "@s_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, s_salarydate)
		Else
			db.AddParameter(cmd, "@s_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Error text is InputOutput with room for 4000 characters, the same contract as the other
		' wrappers that report errors.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim result As DataSet
			' Standalone calls let the Database object open the connection; transactional calls
			' reuse the transaction's connection.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull((db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' A NULL error text from the procedure leaves the caller's string as it was, so
			' callers should clear it beforehand if they test it afterwards.
			If Not IsDBNull((db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Leaves transaction connections open for the caller, closing only those opened for a
			' standalone call.
			If transaction Is Nothing Then
			If ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open)) Then
				cmd.Connection.Close()
			End If
		End If
		End Try
	End Function

	''' <summary>pr_s_SB_getAllowanceCalculation</summary>
	Public Shared Function pr_s_SB_getAllowanceCalculation( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Paged lookup with no transaction on the default connection; p_out_totalrowcount is ByRef
		' so the total count reaches the caller.
		Return pr_s_SB_getAllowanceCalculation(Nothing, return_value, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>pr_s_SB_getAllowanceCalculation</summary>
	Public Shared Function pr_s_SB_getAllowanceCalculation( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Same paged lookup against a named connection string, still outside any transaction.
		Return pr_s_SB_getAllowanceCalculation(Nothing, return_value, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	''' <summary>pr_s_SB_getAllowanceCalculation</summary>
	Public Shared Function pr_s_SB_getAllowanceCalculation( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Same paged lookup inside the caller's transaction using the default connection string.
		Return pr_s_SB_getAllowanceCalculation(transaction, return_value, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>pr_s_SB_getAllowanceCalculation</summary>
	Public Shared Function pr_s_SB_getAllowanceCalculation( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Blank or missing connection string names resolve to the configured default before any
		' parameters are built.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_SB_getAllowanceCalculation")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing name becomes SQL NULL, while an empty string is sent as an empty value, so the
		' two can behave differently in the procedure.
		If Not (p_name Is Nothing) Then
			db.AddParameter(cmd, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_name)
		Else
			db.AddParameter(cmd, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
			' The size is applied after either branch, so it also covers the DBNull case; it caps
			' what is sent, meaning a name longer than 100 characters may be cut to its first 100.
			cmd.Parameters("@p_name").Size = 100
		If p_rowcount.HasValue Then
			' p_rowcount is the requested page size; Nothing is sent as NULL so the procedure
			' applies its own default.
			db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's current count is sent in, and a Nothing value is passed through as is; the
		' procedure's total replaces it only if it comes back non-null.
		db.AddParameter(cmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If Not (p_criteria Is Nothing) Then
			db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
			' Criteria text is capped at 1000 characters, larger than the name parameter, since it
			' carries free-form filter conditions.
			cmd.Parameters("@p_criteria").Size = 1000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' This procedure has no error parameter, so failures surface only as exceptions or through
		' the return value.
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If
			' The return value is read first, then the total row count; both reads need the
			' command to have executed.
			If Not IsDBNull((db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' If the total comes back NULL, p_out_totalrowcount keeps whatever the caller passed
			' in.
			If Not IsDBNull((db.GetParameterValue(cmd, "@p_out_totalRowCount"))) Then
				p_out_totalrowcount = CType(db.GetParameterValue(cmd, "@p_out_totalRowCount"), Nullable(Of Integer))
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule: close only connections this call opened itself.
			If transaction Is Nothing Then
			If ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open)) Then
				cmd.Connection.Close()
			End If
		End If
		End Try
	End Function

	''' <summary>pr_s_SB_getAllowanceDeduction</summary>
	Public Shared Function pr_s_SB_getAllowanceDeduction( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_code As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Paged allowance and deduction lookup filtered by code and name, with no transaction and
		' the default connection.
		Return pr_s_SB_getAllowanceDeduction(Nothing, return_value, p_code, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>pr_s_SB_getAllowanceDeduction</summary>
	Public Shared Function pr_s_SB_getAllowanceDeduction( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_code As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Forwards with a named connection string and no transaction.
		Return pr_s_SB_getAllowanceDeduction(Nothing, return_value, p_code, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	''' <summary>pr_s_SB_getAllowanceDeduction</summary>
	Public Shared Function pr_s_SB_getAllowanceDeduction( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_code As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction on the default connection string.
		Return pr_s_SB_getAllowanceDeduction(transaction, return_value, p_code, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>pr_s_SB_getAllowanceDeduction</summary>
	Public Shared Function pr_s_SB_getAllowanceDeduction( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_code As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Connection choice follows the same empty-or-Nothing fallback as the other full
		' overloads.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_SB_getAllowanceDeduction")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The code filter is optional: Nothing is sent as SQL NULL, and any other value is sent as
		' text capped at 50 characters below.
		If Not (p_code Is Nothing) Then
			db.AddParameter(cmd, "@p_code", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_code)
		Else
			db.AddParameter(cmd, "@p_code", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
			' Sizes differ per parameter (50 for code, 100 for name, 1000 for criteria), so each
			' is set right after its own parameter is added.
			cmd.Parameters("@p_code").Size = 50
		If Not (p_name Is Nothing) Then
			db.AddParameter(cmd, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_name)
		Else
			db.AddParameter(cmd, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
			cmd.Parameters("@p_name").Size = 100
		If p_rowcount.HasValue Then
			db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The total row count is both sent in and returned; with a page size of 20 and 53 matching
		' rows, the DataSet would hold one page while this value reports the 53.
		db.AddParameter(cmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If Not (p_criteria Is Nothing) Then
			db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
			cmd.Parameters("@p_criteria").Size = 1000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The timeout comes from configuration, so long-running paged queries are governed by
		' ConfigManager.CommandTimeOut rather than the provider default.
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If
			' Only non-null outputs overwrite the ByRef arguments, so stale values can survive a
			' call whose procedure returns NULL.
			If Not IsDBNull((db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull((db.GetParameterValue(cmd, "@p_out_totalRowCount"))) Then
				p_out_totalrowcount = CType(db.GetParameterValue(cmd, "@p_out_totalRowCount"), Nullable(Of Integer))
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Transaction connections stay open for the caller; standalone ones are closed if they
			' were opened.
			If transaction Is Nothing Then
			If ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open)) Then
				cmd.Connection.Close()
			End If
		End If
		End Try
	End Function

	''' <summary>pr_s_SB_getDesignationWiseSlab</summary>
	Public Shared Function pr_s_SB_getDesignationWiseSlab( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_designation As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Designation-filtered slab lookup with no transaction and the default connection,
		' forwarding Nothing for both to the overload that takes them.
		Return pr_s_SB_getDesignationWiseSlab(Nothing, return_value, p_designation, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>pr_s_SB_getDesignationWiseSlab</summary>
	Public Shared Function pr_s_SB_getDesignationWiseSlab( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_designation As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String) As DataSet
		' Passes an explicit connection string name through and uses no transaction.
		Return pr_s_SB_getDesignationWiseSlab(Nothing, return_value, p_designation, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	''' <summary>pr_s_SB_getDesignationWiseSlab</summary>
	Public Shared Function pr_s_SB_getDesignationWiseSlab( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_designation As String, _
			ByVal p_name As String, _
			ByVal p_rowcount As Nullable(Of Integer), _
			ByRef p_out_totalrowcount As Nullable(Of Integer), _
			ByVal p_criteria As String, _
			ByVal debug As Nullable(Of Boolean)) As DataSet
		' Joins the caller's transaction and leaves the connection string name as Nothing so the
		' configured default is used.
		Return pr_s_SB_getDesignationWiseSlab(transaction, return_value, p_designation, p_name, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function


End Class
