Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region " Generated Executor for Stored Procedure pr_p_GetSBQLoanAnnexColFormula"

	''' <summary>
	''' Executes the pr_p_GetSBQLoanAnnexColFormula Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="loancaseid">Int32.</param>
	''' <param name="loanannexid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanAnnexColFormula(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		' A null or empty connection name falls back to the name held in
		' ConfigManager.ConnectionStringName.
		Dim _db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_p_GetSBQLoanAnnexColFormula")

		' The value given to a ReturnValue parameter is never sent. It only reserves the slot
		' that is read back after execution.
		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' An id without a value is sent as DBNull. The parameter is then always present, and
		' the procedure receives SQL NULL for it.
		If loancaseid.HasValue Then
			_db.AddParameter(_cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
		Else
			_db.AddParameter(_cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If loanannexid.HasValue Then
			_db.AddParameter(_cmd, "@loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
		Else
			_db.AddParameter(_cmd, "@loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Both text outputs are InputOutput, so the caller's current value is also sent to the
		' procedure. A variable-length output string needs its Size set. 4000 caps what comes
		' back, so longer text from the procedure arrives cut to 4000 characters.
		_db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		_cmd.Parameters("@Return_Query").Size = 4000			
		_db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		' Debug follows the same rule: no value means SQL NULL, not False.
		If debug.HasValue Then
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The timeout must be set on the command before it runs. Every call takes it from
			' ConfigManager.CommandTimeOut.
			_cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			Dim _ds As System.Data.DataSet
			' Without a transaction, the Database object opens a connection of its own for
			' this call. With one, the command runs on the transaction's connection.
			If transaction Is Nothing Then
				_ds = _db.ExecuteDataSet(_cmd)
			Else
				_ds = _db.ExecuteDataSet(_cmd, transaction)
			End If

			' Output and return values are read only after ExecuteDataSet has consumed every
			' result set, because ADO.NET fills them in only once the results have been fully
			' read. When the procedure leaves one of them NULL, the matching ByRef argument
			' keeps whatever the caller passed in, so an earlier value can survive the call.
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
				' The Object from GetParameterValue goes straight into a Nullable(Of Int32)
				' through implicit conversion.
				return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
				return_query = CType(_db.GetParameterValue(_cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
			End If

			' The DataSet is handed to the caller. The connection has already been dealt with
			' by the Finally block.
			Return _ds

		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this method opened itself is closed here. When a transaction
			' is passed, its connection belongs to the caller and must stay open for later
			' commands in that transaction. This block runs after a failure as well as after
			' success.
			If transaction Is Nothing AndAlso Not _cmd.Connection Is Nothing AndAlso _cmd.Connection.State = ConnectionState.Open Then
				_cmd.Connection.Close()
			End If
		End Try
	End Function
	
#End Region

#Region " Generated Executor for Stored Procedure pr_p_GetSBQLoanAnnexSelector"

	''' <summary>
	''' Executes the pr_p_GetSBQLoanAnnexSelector Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="loancaseid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanAnnexSelector(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		' The connection is chosen as in the other executors: a null or empty name means the
		' configured default.
		Dim _db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_p_GetSBQLoanAnnexSelector")

		' This slot is read back after execution. The value passed in is ignored.
		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' A missing case id reaches the procedure as SQL NULL, not as zero.
		If loancaseid.HasValue Then
			_db.AddParameter(_cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
		Else
			_db.AddParameter(_cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' The 4000 size is required for the output to come back, and it also limits how much
		' text returns.
		_db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		_cmd.Parameters("@Return_Query").Size = 4000			
		_db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The timeout is applied before execution, from configuration.
			_cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			Dim _ds As System.Data.DataSet
			If transaction Is Nothing Then
				_ds = _db.ExecuteDataSet(_cmd)
			Else
				_ds = _db.ExecuteDataSet(_cmd, transaction)
			End If

			' If the procedure returns NULL for any of these, the caller's ByRef values stay
			' as they were.
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
				return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
				return_query = CType(_db.GetParameterValue(_cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
			End If

			Return _ds

		Catch ex As Exception
			Throw ex
		Finally
			' A caller's transaction keeps its connection open. Only a connection opened for
			' this call is closed.
			If transaction Is Nothing AndAlso Not _cmd.Connection Is Nothing AndAlso _cmd.Connection.State = ConnectionState.Open Then
				_cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanAnnexSelector Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="loancaseid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanAnnexSelector(ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Runs outside any transaction, on the default configured connection.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanAnnexSelector((Nothing),return_value,loancaseid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanAnnexSelector Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="loancaseid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanAnnexSelector(ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' Runs outside any transaction, on the named connection. A null or empty name falls
		' back to the default.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanAnnexSelector((Nothing),return_value,loancaseid, return_query, [error], debug,connectionStringName)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanAnnexSelector Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="loancaseid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanAnnexSelector(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Runs inside the caller's transaction. The Database is still built from the default
		' connection name, so that configuration has to point at the same database the
		' transaction uses.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanAnnexSelector(transaction,return_value,loancaseid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
#End Region

#Region " Generated Executor for Stored Procedure pr_p_GetSBQLoanCaseFlow"

	''' <summary>
	''' Executes the pr_p_GetSBQLoanCaseFlow Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanCaseFlow(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		' A null or empty connection name selects ConfigManager.ConnectionStringName.
		Dim _db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_p_GetSBQLoanCaseFlow")

		' This parameter is read back only after execution. Its incoming value is not sent.
		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' An org element id without a value is sent as SQL NULL, so the parameter is never
		' left out.
		If orgelementid.HasValue Then
			_db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			_db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Both text outputs carry the caller's value in and the procedure's value out, each
		' limited to 4000 characters.
		_db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		_cmd.Parameters("@Return_Query").Size = 4000			
		_db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Timeout, execution and the reading of outputs share one Try, so the connection
		' cleanup below runs whichever step fails.
		Try
			_cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			Dim _ds As System.Data.DataSet
			If transaction Is Nothing Then
				_ds = _db.ExecuteDataSet(_cmd)
			Else
				_ds = _db.ExecuteDataSet(_cmd, transaction)
			End If

			' Outputs exist only after the result sets have been read. A NULL output leaves
			' the caller's value in place.
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
				return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
				return_query = CType(_db.GetParameterValue(_cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
			End If

			Return _ds

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when this call opened it.
			If transaction Is Nothing AndAlso Not _cmd.Connection Is Nothing AndAlso _cmd.Connection.State = ConnectionState.Open Then
				_cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanCaseFlow Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanCaseFlow(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' No transaction and the default configured connection.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanCaseFlow((Nothing),return_value,orgelementid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanCaseFlow Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanCaseFlow(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' No transaction. The named connection is used, or the default when the name is null
		' or empty.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanCaseFlow((Nothing),return_value,orgelementid, return_query, [error], debug,connectionStringName)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanCaseFlow Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanCaseFlow(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Joins the caller's transaction, with the Database taken from the default connection
		' name.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanCaseFlow(transaction,return_value,orgelementid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
#End Region

#Region " Generated Executor for Stored Procedure pr_p_GetSBQLoanPurpose"

	''' <summary>
	''' Executes the pr_p_GetSBQLoanPurpose Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanPurpose(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		' An empty or null name means the configured default connection.
		Dim _db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_p_GetSBQLoanPurpose")

		' This procedure takes no id inputs. Only the return slot, the two text outputs and
		' Debug are bound.
		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		_db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		' Without this size the output string cannot come back. Text longer than 4000
		' characters is cut.
		_cmd.Parameters("@Return_Query").Size = 4000			
		_db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		' Debug without a value goes through as SQL NULL, not False.
		If debug.HasValue Then
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			_cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			Dim _ds As System.Data.DataSet
			' Without a transaction, a connection is opened just for this call. With one, the
			' transaction's connection is used.
			If transaction Is Nothing Then
				_ds = _db.ExecuteDataSet(_cmd)
			Else
				_ds = _db.ExecuteDataSet(_cmd, transaction)
			End If

			' Values are read after the result sets are consumed. NULL outputs leave the
			' caller's ByRef values unchanged.
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
				return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
				return_query = CType(_db.GetParameterValue(_cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
			End If

			Return _ds

		Catch ex As Exception
			Throw ex
		Finally
			' A connection that belongs to a caller's transaction is left open.
			If transaction Is Nothing AndAlso Not _cmd.Connection Is Nothing AndAlso _cmd.Connection.State = ConnectionState.Open Then
				_cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanPurpose Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanPurpose(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Runs outside any transaction on the default configured connection.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanPurpose((Nothing),return_value, return_query, [error], debug,Nothing)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanPurpose Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanPurpose(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' Runs outside any transaction on the named connection, or on the default for a null
		' or empty name.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanPurpose((Nothing),return_value, return_query, [error], debug,connectionStringName)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoanPurpose Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoanPurpose(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Runs in the caller's transaction. The Database comes from the default connection
		' name.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoanPurpose(transaction,return_value, return_query, [error], debug,Nothing)
		Return results
	End Function
	
#End Region

#Region " Generated Executor for Stored Procedure pr_p_GetSBQLoandetails"

	''' <summary>
	''' Executes the pr_p_GetSBQLoandetails Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="taregetmarketid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoandetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal taregetmarketid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		' A null or empty connection name falls back to ConfigManager.ConnectionStringName.
		Dim _db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _cmd As DbCommand = _db.GetStoredProcCommand("pr_p_GetSBQLoandetails")

		_db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' The parameter name has to match the procedure's declared parameter exactly. Changing
		' its spelling here alone stops it binding.
		If taregetmarketid.HasValue Then
			_db.AddParameter(_cmd, "@taregetmarketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, taregetmarketid)
		Else
			_db.AddParameter(_cmd, "@taregetmarketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Either id may lack a value. Each is then sent as SQL NULL, and both parameters are
		' always present.
		If orgelementid.HasValue Then
			_db.AddParameter(_cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			_db.AddParameter(_cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Both text outputs are InputOutput and sized to 4000. Anything longer from the
		' procedure is cut.
		_db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		_cmd.Parameters("@Return_Query").Size = 4000			
		_db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		_cmd.Parameters("@error").Size = 4000

		' No value for Debug means SQL NULL reaches the procedure.
		If debug.HasValue Then
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The timeout must be on the command before it executes.
			_cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			Dim _ds As System.Data.DataSet
			If transaction Is Nothing Then
				_ds = _db.ExecuteDataSet(_cmd)
			Else
				_ds = _db.ExecuteDataSet(_cmd, transaction)
			End If

			' Outputs are read only after all result sets are consumed. A NULL from the
			' procedure keeps the caller's value.
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
				return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
				return_query = CType(_db.GetParameterValue(_cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
			End If

			Return _ds

		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection opened for this call is closed. A transaction's connection
			' stays with its owner.
			If transaction Is Nothing AndAlso Not _cmd.Connection Is Nothing AndAlso _cmd.Connection.State = ConnectionState.Open Then
				_cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoandetails Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="taregetmarketid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoandetails(ByRef return_value As System.Nullable(Of Int32), ByVal taregetmarketid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' No transaction, default configured connection.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoandetails((Nothing),return_value,taregetmarketid,orgelementid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoandetails Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="taregetmarketid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoandetails(ByRef return_value As System.Nullable(Of Int32), ByVal taregetmarketid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' No transaction. The named connection is used, or the default for a null or empty
		' name.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoandetails((Nothing),return_value,taregetmarketid,orgelementid, return_query, [error], debug,connectionStringName)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQLoandetails Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="taregetmarketid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQLoandetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal taregetmarketid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Inside the caller's transaction, with the Database built from the default connection
		' name.
		Dim results As System.Data.DataSet = pr_p_GetSBQLoandetails(transaction,return_value,taregetmarketid,orgelementid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
#End Region

#Region " Generated Executor for Stored Procedure pr_p_GetSBQMaxApprovalOrgData"

	''' <summary>
	''' Executes the pr_p_GetSBQMaxApprovalOrgData Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementtypeid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQMaxApprovalOrgData(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Delegates with no transaction and a Nothing connection name, so the default
		' configured connection is used.
		Dim results As System.Data.DataSet = pr_p_GetSBQMaxApprovalOrgData((Nothing),return_value,orgelementtypeid,orgelementid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQMaxApprovalOrgData Sql Stored Procedure.
	''' </summary>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementtypeid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQMaxApprovalOrgData(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' Delegates with no transaction. A null or empty connection name still means the
		' default.
		Dim results As System.Data.DataSet = pr_p_GetSBQMaxApprovalOrgData((Nothing),return_value,orgelementtypeid,orgelementid, return_query, [error], debug,connectionStringName)
		Return results
	End Function
	
	''' <summary>
	''' Executes the pr_p_GetSBQMaxApprovalOrgData Sql Stored Procedure.
	''' </summary>
	''' <param name="transaction">The DbTransaction to execute this command on (if null, it is executed against the Database).</param>
	''' <param name="return_value">Int32, pointer to the return value of the stored procedure execution.</param>
	''' <param name="orgelementtypeid">Int32.</param>
	''' <param name="orgelementid">Int32.</param>
	''' <param name="return_query">AnsiString.</param>
	''' <param name="error">AnsiString.</param>
	''' <param name="debug">Boolean.</param>
	Public Shared Function pr_p_GetSBQMaxApprovalOrgData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		' Delegates inside the caller's transaction. The Nothing name selects the default
		' connection, which has to reach the same database as the transaction.
		Dim results As System.Data.DataSet = pr_p_GetSBQMaxApprovalOrgData(transaction,return_value,orgelementtypeid,orgelementid, return_query, [error], debug,Nothing)
		Return results
	End Function
	
#End Region

End Class
