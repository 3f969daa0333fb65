Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


	''' <summary>Calls the pr_sh_GetShareRegisterJBranch procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareRegisterJBranch Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJBranch(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_branch As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Shared body for pr_sh_GetShareRegisterJBranch. It resolves the database, binds the
		' return code, @p_branch, @error and @debug, and runs the procedure. It then copies
		' the return code and error text back through the ByRef arguments. The other full
		' overloads in this file follow the same steps.
		Dim db As Database
		' A Nothing or empty name falls back to the configured default connection string. The
		' shorter overloads rely on this when they pass Nothing.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareRegisterJBranch")

		' A ReturnValue parameter is not sent to the procedure, so the incoming return_value
		' only seeds it. The procedure's RETURN code replaces it after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' IIf evaluates both branches and returns Object. A Nullable with a value boxes to its
		' plain Int32, and an empty one sends DBNull.Value, which is SQL NULL. An explicit
		' NULL does not pick up any default declared on the procedure parameter.
		db.AddParameter(command, "@p_branch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_branch.HasValue, p_branch, DBNull.Value))
		' @error goes both ways, so whatever text the caller already holds in [error] is sent
		' as the input value.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Variable-length output parameters need an explicit size. Without one, the provider
		' would size the buffer from the incoming text, so a longer message would be cut off,
		' or the call rejected when [error] is Nothing. This allows up to 4000 characters of
		' ANSI text back.
		command.Parameters("@error").Size = 4000
		' Leaving debug empty sends NULL, not False.
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
		Try
			' The timeout comes from configuration for every call. In ADO.NET a value of zero
			' means the command waits without limit.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			' Without a transaction, the library opens and closes its own connection. With
			' one, the command runs on the transaction's connection, and committing or rolling
			' back stays with the caller.
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' Output values are only readable once all result sets have been consumed, which
			' ExecuteDataSet has done by now, so these reads must stay after the execute call.
			' A NULL return code leaves the caller's return_value as it was.
			If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If

			' A NULL @error likewise leaves [error] unchanged rather than clearing it.
			If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' With a transaction the caller owns the connection, and closing it here would
			' take it away from the transaction. The Nothing and Open checks make this a no-op
			' when the library has already closed its own connection.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				'But close the connection if and only if its a non-transactional query
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>Calls the pr_sh_GetShareRegisterJDateWise procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareRegisterJDateWise Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJDateWise(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Runs outside any transaction against the default connection string. Both Nothing
		' arguments route to the seven-argument overload.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJDateWise(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareRegisterJDateWise procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareRegisterJDateWise Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJDateWise(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' No transaction; an empty connectionStringName still falls back to the default.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJDateWise(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function

	''' <summary>Calls the pr_sh_GetShareRegisterJDateWise procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareRegisterJDateWise Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJDateWise(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Uses the caller's transaction with the default connection string. The command
		' executes on the transaction's connection, not on a new one from that name.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJDateWise(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareRegisterJDateWise procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareRegisterJDateWise Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJDateWise(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Same steps as pr_sh_GetShareRegisterJBranch, with a from and to date in place of the
		' branch.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareRegisterJDateWise")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' DbType.DateTime maps to the SQL Server datetime type. Values outside its range, such
		' as DateTime.MinValue, fail when the command runs rather than here. An empty bound is
		' sent as NULL.
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_fromdate.HasValue, p_fromdate, DBNull.Value))
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_todate.HasValue, p_todate, DBNull.Value))
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Same output sizing rule as for every @error parameter in this file.
		command.Parameters("@error").Size = 4000
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' Read only after execution; a NULL leaves return_value untouched.
			If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If

			If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' Only the non-transactional path closes the connection; a transaction's
			' connection stays open for the caller.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				'But close the connection if and only if its a non-transactional query
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>Calls the pr_sh_GetShareRegisterJMemberWise procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareRegisterJMemberWise Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJMemberWise(ByRef return_value As System.Nullable(Of Int32), ByVal p_memberno As System.Nullable(Of Int32), ByVal p_memberno1 As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' No transaction and the default connection string; the two member numbers pass
		' through unchanged.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJMemberWise(Nothing, return_value, p_memberno, p_memberno1, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareRegisterJMemberWise procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareRegisterJMemberWise Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJMemberWise(ByRef return_value As System.Nullable(Of Int32), ByVal p_memberno As System.Nullable(Of Int32), ByVal p_memberno1 As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' No transaction, named connection; Nothing or empty falls back to the default.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJMemberWise(Nothing, return_value, p_memberno, p_memberno1, [error], debug, connectionStringName)
	End Function

	''' <summary>Calls the pr_sh_GetShareRegisterJMemberWise procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareRegisterJMemberWise Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJMemberWise(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_memberno As System.Nullable(Of Int32), ByVal p_memberno1 As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Caller's transaction with the default connection string; the command runs on the
		' transaction's connection.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJMemberWise(transaction, return_value, p_memberno, p_memberno1, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareRegisterJMemberWise procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareRegisterJMemberWise Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareRegisterJMemberWise(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_memberno As System.Nullable(Of Int32), ByVal p_memberno1 As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Same steps as the other full overloads, with two member numbers as inputs.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareRegisterJMemberWise")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each bound is sent on its own, and an empty one becomes NULL. How a NULL bound or a
		' reversed pair is treated is decided inside the procedure, not here.
		db.AddParameter(command, "@p_memberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_memberno.HasValue, p_memberno, DBNull.Value))
		db.AddParameter(command, "@p_memberNo1", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_memberno1.HasValue, p_memberno1, DBNull.Value))
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
		Try
			' Applied inside the Try so the Finally block still runs its connection check if
			' execution fails.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' A NULL return code keeps the caller's prior value.
			If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If

			If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was given.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				'But close the connection if and only if its a non-transactional query
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>Calls the pr_sh_GetShareReturn procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareReturn Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturn(ByRef return_value As System.Nullable(Of Int32), ByVal p_memberid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' No transaction and the default connection string; an empty p_memberid is sent as
		' NULL.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareReturn(Nothing, return_value, p_memberid, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareReturn procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareReturn Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturn(ByRef return_value As System.Nullable(Of Int32), ByVal p_memberid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' No transaction, named connection; Nothing or empty falls back to the default.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareReturn(Nothing, return_value, p_memberid, [error], debug, connectionStringName)
	End Function

	''' <summary>Calls the pr_sh_GetShareReturn procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareReturn Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_memberid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Caller's transaction with the default connection string.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareReturn(transaction, return_value, p_memberid, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareReturn procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareReturn Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_memberid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Same steps, with a single member id as the only filter.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareReturn")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An empty p_memberid becomes SQL NULL, not zero.
		db.AddParameter(command, "@p_memberId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_memberid.HasValue, p_memberid, DBNull.Value))
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' Read after the data set is filled; a NULL leaves return_value unchanged.
			If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If

			If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' The caller keeps ownership of a transaction's connection.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				'But close the connection if and only if its a non-transactional query
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>Calls the pr_sh_GetShareReturns procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareReturns Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturns(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' No transaction and the default connection string; either date may be left empty to
		' send NULL.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareReturns(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareReturns procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareReturns Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturns(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' No transaction, named connection; Nothing or empty falls back to the default.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareReturns(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function

	''' <summary>Calls the pr_sh_GetShareReturns procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareReturns Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturns(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Caller's transaction with the default connection string.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareReturns(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareReturns procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareReturns Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareReturns(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Same steps, with a from and to date as inputs.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareReturns")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Same datetime range and NULL rules as the other date-filtered calls.
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_fromdate.HasValue, p_fromdate, DBNull.Value))
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_todate.HasValue, p_todate, DBNull.Value))
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' A NULL return code keeps the caller's prior value.
			If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If

			If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only on the non-transactional path.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				'But close the connection if and only if its a non-transactional query
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>Calls the pr_sh_GetShareTransfers procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareTransfers Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareTransfers(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' No transaction and the default connection string; either date may be left empty.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareTransfers(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareTransfers procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetShareTransfers Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareTransfers(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' No transaction, named connection; Nothing or empty falls back to the default.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareTransfers(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function

	''' <summary>Calls the pr_sh_GetShareTransfers procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareTransfers Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareTransfers(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Caller's transaction with the default connection string.
		Return SqlStoredProcedureExecutor.pr_sh_GetShareTransfers(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetShareTransfers procedure
	'''</summary>
	''' <param name="transaction">The transaction object.</param>
	''' <remarks>Executes the pr_sh_GetShareTransfers Stored Procedure using the given transaction object and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetShareTransfers(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Same steps, with a from and to date as inputs.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareTransfers")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Dates outside the SQL Server datetime range fail at execution; empty bounds go as
		' NULL.
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_fromdate.HasValue, p_fromdate, DBNull.Value))
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_todate.HasValue, p_todate, DBNull.Value))
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' Read only after ExecuteDataSet has consumed every result set.
			If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If

			If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' A transaction's connection is left open for the caller to commit or roll back.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				'But close the connection if and only if its a non-transactional query
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>Calls the pr_sh_GetUsers procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetUsers Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetUsers(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' pr_sh_GetUsers takes no filter. This passes no transaction and no connection name,
		' so the default connection string is used.
		Return SqlStoredProcedureExecutor.pr_sh_GetUsers(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>Calls the pr_sh_GetUsers procedure
	'''</summary>
	''' <remarks>Executes the pr_sh_GetUsers Stored Procedure and then returns the results.</remarks>
	''' <returns> A DataSet containing the results.</returns>
	''' <History>Thursday, July 01, 2010</History>
	Public Shared Function pr_sh_GetUsers(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Passes no transaction; Nothing or empty connectionStringName falls back to the
		' default.
		Return SqlStoredProcedureExecutor.pr_sh_GetUsers(Nothing, return_value, [error], debug, connectionStringName)
	End Function

End Class
