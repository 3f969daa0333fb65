' Wraps a set of SQL Server stored procedures as shared functions. Each function returns the
' procedure's result sets as a DataSet. For every procedure, the shorter overloads fill a missing
' transaction or connection string name with Nothing and pass the call to one full overload that
' does all the work. That overload picks a database from the given name or the configured one,
' builds the parameters with missing values mapped to DBNull, and runs the command either on its
' own or inside the caller's transaction. It then copies the return status and the @error output
' back through ByRef arguments, and closes any connection it opened itself.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	''' <summary> 
	'''<para>Executes [pr_x_r_getGenderWiseLoanAndDeposits]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGenderWiseLoanAndDeposits(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accounttype As String, ByVal p_accounthead As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_gender As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		' Runs outside any transaction against the named connection string. Passing Nothing or an
		' empty name still falls through to the configured default in the full overload.
		Return SqlStoredProcedureExecutor.pr_x_r_getGenderWiseLoanAndDeposits(Nothing, return_value, p_orgelementid, p_accounttype, p_accounthead, p_date, p_gender, [error], debug, connectionStringName)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getGenderWiseLoanAndDeposits]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGenderWiseLoanAndDeposits(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accounttype As String, ByVal p_accounthead As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_gender As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Joins the caller's transaction. Because the name is passed as Nothing, the full overload
		' builds its Database from the configured default, so the transaction should be open on
		' that same database.
		Return SqlStoredProcedureExecutor.pr_x_r_getGenderWiseLoanAndDeposits(transaction, return_value, p_orgelementid, p_accounttype, p_accounthead, p_date, p_gender, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getGenderWiseLoanAndDeposits]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGenderWiseLoanAndDeposits(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accounttype As String, ByVal p_accounthead As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_gender As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Dim db As Database
		' IsNullOrEmpty treats both Nothing and an empty string as a request for the configured
		' default name, so an empty name never reaches CreateDatabase.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If 
		' A fresh command is built on every call, so its parameter list always starts empty and no
		' state carries over between calls.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getGenderWiseLoanAndDeposits") 
		' With direction ReturnValue the incoming return_value is never sent to the server. The
		' slot only receives the procedure's RETURN status after execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
		' Each nullable input is sent either with its value or as DBNull.Value. A missing value
		' therefore reaches the procedure as SQL NULL, rather than the parameter being left out so
		' the procedure could fall back on its own default.
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid) 
		Else
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' Only Nothing becomes NULL here. An empty string is sent as an empty varchar value.
		If p_accounttype IsNot Nothing Then
			db.AddParameter(cmd, "@p_AccountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype) 
		Else
			db.AddParameter(cmd, "@p_AccountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' Size is set after adding because this AddParameter overload takes no size. With a limit
		' of 5, a longer input such as "ABCDEFG" is cut to "ABCDE" on its way to the server.
		cmd.Parameters("@p_AccountType").Size = 5 
		If p_accounthead.HasValue Then
			db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead) 
		Else
			db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date) 
		Else
			db.AddParameter(cmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		If p_gender.HasValue Then
			db.AddParameter(cmd, "@p_Gender", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_gender) 
		Else
			db.AddParameter(cmd, "@p_Gender", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' @error is both input and output. The caller's current text goes in, and the procedure
		' may replace it.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
		' SqlClient rejects a variable-length output parameter whose Size is zero when the command
		' runs. The value 4000 also caps how much message text can come back.
		cmd.Parameters("@error").Size = 4000 
		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		Try
			' The timeout comes from configuration and is the same for every procedure here, not
			' chosen per call.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim _result As DataSet 
			' With no transaction, the Enterprise Library opens and closes its own connection.
			' With one, the command runs on the transaction's connection and becomes part of its
			' work.
			If transaction Is Nothing Then
				_result = db.ExecuteDataSet(cmd) 
			Else
				_result = db.ExecuteDataSet(cmd, transaction) 
			End If 
			' Return and output values are read only after ExecuteDataSet has filled every table,
			' because the server sends them after the result sets. If the status comes back as
			' DBNull, return_value keeps whatever the caller passed in.
			If NOT IsDBNull(DirectCast((db.GetParameterValue(cmd, "@RETURN_VALUE")), Object)) Then
				' DirectCast unboxes the Int32 object straight into Nullable(Of Int32). For
				' example, RETURN 1 in the procedure leaves return_value = 1.
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32)) 
			End If 
			' A NULL @error output leaves the caller's string untouched. A caller that reuses one
			' variable across calls can therefore still see text from an earlier call.
			If NOT IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error")) 
			End If 
			Return _result 
		Catch ex As Exception 
			' The exception goes back to the caller, and the Finally block below still runs, so
			' cleanup happens on both success and failure.
			Throw ex 
		Finally
			' Only a connection this method owns is closed. The caller's transaction connection
			' stays open, because closing it would end the transaction before the caller commits
			' or rolls back.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					' The Nothing check covers a command that never got a connection. The state
					' check skips a connection that is already closed.
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close() 
					End If 
				End If 
			End If 
		End Try
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getGroupwiseProfitLossStatement]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGroupwiseProfitLossStatement(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByVal p_showprofitlossonly As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Simplest entry point: no transaction and the configured connection string.
		Return SqlStoredProcedureExecutor.pr_x_r_getGroupwiseProfitLossStatement(Nothing, return_value, p_asondate, p_orgelementid, p_isprovisional, p_showprofitlossonly, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getGroupwiseProfitLossStatement]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGroupwiseProfitLossStatement(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByVal p_showprofitlossonly As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		' Chooses the database by name but still runs outside a transaction.
		Return SqlStoredProcedureExecutor.pr_x_r_getGroupwiseProfitLossStatement(Nothing, return_value, p_asondate, p_orgelementid, p_isprovisional, p_showprofitlossonly, [error], debug, connectionStringName)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getGroupwiseProfitLossStatement]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGroupwiseProfitLossStatement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByVal p_showprofitlossonly As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Joins the caller's transaction and relies on the configured default database.
		Return SqlStoredProcedureExecutor.pr_x_r_getGroupwiseProfitLossStatement(transaction, return_value, p_asondate, p_orgelementid, p_isprovisional, p_showprofitlossonly, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getGroupwiseProfitLossStatement]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getGroupwiseProfitLossStatement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByVal p_showprofitlossonly As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Dim db As Database
		' A null or empty name means the configured default, as in every full overload here.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If 
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getGroupwiseProfitLossStatement") 
		' With a stored procedure command, parameters are matched by name, so the order of these
		' AddParameter calls does not have to follow the procedure's declaration.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
		If p_asondate.HasValue Then
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate) 
		Else
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid) 
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' Both flags have three states: True, False, or Nothing sent as NULL. For example,
		' p_isprovisional = Nothing with p_showprofitlossonly = True sends NULL and 1.
		If p_isprovisional.HasValue Then
			db.AddParameter(cmd, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isprovisional) 
		Else
			db.AddParameter(cmd, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		If p_showprofitlossonly.HasValue Then
			db.AddParameter(cmd, "@p_showProfitLossOnly", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showprofitlossonly) 
		Else
			db.AddParameter(cmd, "@p_showProfitLossOnly", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' As with every procedure here, the caller's error text is sent in and may be overwritten
		' on the way back.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
		cmd.Parameters("@error").Size = 4000 
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim _result As DataSet 
			If transaction Is Nothing Then
				' Without a transaction, the connection is opened only for the duration of this
				' fill.
				_result = db.ExecuteDataSet(cmd) 
			Else
				_result = db.ExecuteDataSet(cmd, transaction) 
			End If 
			' The return status is copied back only when it is not DBNull, so the caller's ByRef
			' variable is otherwise left as it was.
			If NOT IsDBNull(DirectCast((db.GetParameterValue(cmd, "@RETURN_VALUE")), Object)) Then
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32)) 
			End If 
			If NOT IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error")) 
			End If 
			' The DataSet holds one table for each result set the procedure returned, in the order
			' they were returned.
			Return _result 
		Catch ex As Exception 
			Throw ex 
		Finally
			' A caller's transaction keeps its connection open after this call so further commands
			' can use it.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close() 
					End If 
				End If 
			End If 
		End Try
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCIntimationLetter]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCIntimationLetter(ByRef return_value As Nullable(Of Int32), ByVal p_billnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Looks up by bill number alone, with no transaction and the default connection.
		Return SqlStoredProcedureExecutor.pr_x_r_getIBCIntimationLetter(Nothing, return_value, p_billnumber, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCIntimationLetter]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCIntimationLetter(ByRef return_value As Nullable(Of Int32), ByVal p_billnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Return SqlStoredProcedureExecutor.pr_x_r_getIBCIntimationLetter(Nothing, return_value, p_billnumber, [error], debug, connectionStringName)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCIntimationLetter]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCIntimationLetter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_billnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Keeps the caller's transaction and the default connection string for the bill lookup.
		Return SqlStoredProcedureExecutor.pr_x_r_getIBCIntimationLetter(transaction, return_value, p_billnumber, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCIntimationLetter]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCIntimationLetter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_billnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If 
		' The procedure name is fixed. Only the bill number, @error and @debug vary between calls.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getIBCIntimationLetter") 
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
		' A missing bill number goes to the server as NULL. The wrapper itself does not reject it.
		If p_billnumber.HasValue Then
			db.AddParameter(cmd, "@p_billNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billnumber) 
		Else
			db.AddParameter(cmd, "@p_billNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
		cmd.Parameters("@error").Size = 4000 
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		Try
			' This timeout applies to the fill below and to nothing else.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim _result As DataSet 
			If transaction Is Nothing Then
				_result = db.ExecuteDataSet(cmd) 
			Else
				_result = db.ExecuteDataSet(cmd, transaction) 
			End If 
			If NOT IsDBNull(DirectCast((db.GetParameterValue(cmd, "@RETURN_VALUE")), Object)) Then
				' For example, if the procedure returns 0 the caller sees return_value = 0. If the
				' value comes back as DBNull, the caller's earlier value survives.
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32)) 
			End If 
			If NOT IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				' CStr turns the output object into the string handed back through [error].
				[error] = CStr(db.GetParameterValue(cmd, "@error")) 
			End If 
			Return _result 
		Catch ex As Exception 
			' Any failure from the fill or from reading the parameters reaches the caller
			' unchanged in type.
			Throw ex 
		Finally
			' Cleanup is skipped when the caller supplied a transaction, because that connection
			' belongs to the caller.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close() 
					End If 
				End If 
			End If 
		End Try
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCOBCCityList]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCOBCCityList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Needs no business inputs. Only the return slot, the error text and the debug flag travel
		' with the call.
		Return SqlStoredProcedureExecutor.pr_x_r_getIBCOBCCityList(Nothing, return_value, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCOBCCityList]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCOBCCityList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Return SqlStoredProcedureExecutor.pr_x_r_getIBCOBCCityList(Nothing, return_value, [error], debug, connectionStringName)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCOBCCityList]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCOBCCityList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Runs the city list inside the caller's transaction on the configured default database.
		Return SqlStoredProcedureExecutor.pr_x_r_getIBCOBCCityList(transaction, return_value, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getIBCOBCCityList]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getIBCOBCCityList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If 
		' The command carries only the return slot, @error and @debug, because the procedure takes
		' no other inputs from this wrapper.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getIBCOBCCityList") 
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
		cmd.Parameters("@error").Size = 4000 
		' debug = Nothing sends NULL, not False, so whatever the procedure does with a NULL flag
		' applies.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim _result As DataSet 
			If transaction Is Nothing Then
				' The result sets are read into memory, so the DataSet stays usable after the
				' connection closes.
				_result = db.ExecuteDataSet(cmd) 
			Else
				_result = db.ExecuteDataSet(cmd, transaction) 
			End If 
			If NOT IsDBNull(DirectCast((db.GetParameterValue(cmd, "@RETURN_VALUE")), Object)) Then
				' The return status is copied back only after the fill has finished and it is not
				' DBNull.
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32)) 
			End If 
			If NOT IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				' The @error text replaces the caller's string only when the server returned a
				' non-null value.
				[error] = CStr(db.GetParameterValue(cmd, "@error")) 
			End If 
			Return _result 
		Catch ex As Exception 
			Throw ex 
		Finally
			' The same ownership rule as the other full overloads applies: only connections opened
			' without a transaction are closed here.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close() 
					End If 
				End If 
			End If 
		End Try
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInvestmentRegister]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getInvestmentRegister(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Runs the register over a date range with no transaction and the default connection.
		Return SqlStoredProcedureExecutor.pr_x_r_getInvestmentRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInvestmentRegister]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getInvestmentRegister(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Return SqlStoredProcedureExecutor.pr_x_r_getInvestmentRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInvestmentRegister]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getInvestmentRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Passes the date range and account head into the caller's transaction.
		Return SqlStoredProcedureExecutor.pr_x_r_getInvestmentRegister(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInvestmentRegister]</para> 
	''' </summary> 
	Public Shared Function pr_x_r_getInvestmentRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If 
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getInvestmentRegister") 
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
		' A missing account head is sent as NULL, leaving the procedure to decide how NULL is
		' treated.
		If p_accountheadid.HasValue Then
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid) 
		Else
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' The range is sent as given. A from date later than the to date is not checked or swapped
		' here.
		If p_fromdate.HasValue Then
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate) 
		Else
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		If p_todate.HasValue Then
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate) 
		Else
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		' The error text goes in and may come back changed, limited to 4000 characters by the Size
		' on the next line.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
		cmd.Parameters("@error").Size = 4000 
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value) 
		End If 
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim _result As DataSet 
			If transaction Is Nothing Then
				' The fill runs on a connection the library manages for this one call.
				_result = db.ExecuteDataSet(cmd) 
			Else
				_result = db.ExecuteDataSet(cmd, transaction) 
			End If 
			If NOT IsDBNull(DirectCast((db.GetParameterValue(cmd, "@RETURN_VALUE")), Object)) Then
				' DirectCast works because the non-null value is a boxed Int32.
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32)) 
			End If 
			If NOT IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error")) 
			End If 
			Return _result 
		Catch ex As Exception 
			' The Finally block still runs after this, so a connection opened here is closed even
			' on failure.
			Throw ex 
		Finally
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						' Closing here returns the connection to the pool when pooling is on,
						' instead of leaving it open after the call.
						cmd.Connection.Close() 
					End If 
				End If 
			End If 
		End Try
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInwardRetrunTransaction]</para> 
	''' </summary> 
	Public Overloads Shared Function pr_x_r_getInwardRetrunTransaction(ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_branch As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Sends the date and branch with no transaction and the configured connection name.
		Return SqlStoredProcedureExecutor.pr_x_r_getInwardRetrunTransaction(Nothing, return_value, p_date, p_branch, [error], debug, Nothing)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInwardRetrunTransaction]</para> 
	''' </summary> 
	Public Overloads Shared Function pr_x_r_getInwardRetrunTransaction(ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_branch As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet 
		' Uses the named connection string and runs outside any transaction.
		Return SqlStoredProcedureExecutor.pr_x_r_getInwardRetrunTransaction(Nothing, return_value, p_date, p_branch, [error], debug, connectionStringName)
	End Function 
	''' <summary> 
	'''<para>Executes [pr_x_r_getInwardRetrunTransaction]</para> 
	''' </summary> 
	Public Overloads Shared Function pr_x_r_getInwardRetrunTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_branch As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet 
		' Joins the caller's transaction, with Nothing for the name so the configured default
		' database is used.
		Return SqlStoredProcedureExecutor.pr_x_r_getInwardRetrunTransaction(transaction, return_value, p_date, p_branch, [error], debug, Nothing)
	End Function 

End Class 
