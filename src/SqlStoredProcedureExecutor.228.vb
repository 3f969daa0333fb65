' Wraps several stored procedures behind static functions that bind nullable .NET arguments to
' command parameters, run the procedure through the Enterprise Library data block and copy output
' values back into ByRef arguments. Each procedure has a family of overloads: the shorter ones
' supply Nothing for the transaction, the connection string name or both, and forward to the full
' overload that does the work. In the full overload the database is chosen first, then parameters
' are added, then the command runs with or without the caller's transaction. Output parameters are
' read only after execution. Result sets come back as a DataSet, while the return code, computed
' values and @error text travel back through the ByRef arguments.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs outside any transaction against the default connection. Both trailing arguments are
	''' Nothing, so the full overload picks ConfigManager.ConnectionStringName and closes the
	''' connection it used.
	''' </summary>
	Public Shared Function pr_x_GetFDDatePeriod(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_returnperiodindays As Boolean?, ByVal p_returnperiodindaysmonths As Boolean?, ByRef p_totaldays As Int32?, ByRef p_firstbrokendays As Int32?, ByRef p_lastbrokendays As Int32?, ByRef p_months As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDDatePeriod(Nothing, return_value, p_fromdate, p_todate, p_returnperiodindays, p_returnperiodindaysmonths, p_totaldays, p_firstbrokendays, p_lastbrokendays, p_months, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Runs outside any transaction against the named connection. An empty or Nothing name still
	''' falls back to the default one.
	''' </summary>
	Public Shared Function pr_x_GetFDDatePeriod(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_returnperiodindays As Boolean?, ByVal p_returnperiodindaysmonths As Boolean?, ByRef p_totaldays As Int32?, ByRef p_firstbrokendays As Int32?, ByRef p_lastbrokendays As Int32?, ByRef p_months As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_GetFDDatePeriod(Nothing, return_value, p_fromdate, p_todate, p_returnperiodindays, p_returnperiodindaysmonths, p_totaldays, p_firstbrokendays, p_lastbrokendays, p_months, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Joins the caller's transaction. The caller keeps ownership of that transaction and its
	''' connection, and this call never closes that connection.
	''' </summary>
	Public Shared Function pr_x_GetFDDatePeriod(transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_returnperiodindays As Boolean?, ByVal p_returnperiodindaysmonths As Boolean?, ByRef p_totaldays As Int32?, ByRef p_firstbrokendays As Int32?, ByRef p_lastbrokendays As Int32?, ByRef p_months As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDDatePeriod(transaction, return_value, p_fromdate, p_todate, p_returnperiodindays, p_returnperiodindaysmonths, p_totaldays, p_firstbrokendays, p_lastbrokendays, p_months, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Does the work for pr_x_GetFDDatePeriod. The two dates and two flags are pure inputs. Total
	''' days, first and last broken days and months are InputOutput, so the values passed in are
	''' sent to the procedure and replaced by what it returns. Outputs are copied back only after
	''' ExecuteDataSet succeeds; if it throws, every ByRef argument keeps the value the caller
	''' passed in.
	''' </summary>
	Public Shared Function pr_x_GetFDDatePeriod(transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_returnperiodindays As Boolean?, ByVal p_returnperiodindaysmonths As Boolean?, ByRef p_totaldays As Int32?, ByRef p_firstbrokendays As Int32?, ByRef p_lastbrokendays As Int32?, ByRef p_months As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		' Nothing and an empty string both count as no name, so passing "" selects
		' ConfigManager.ConnectionStringName rather than looking up a connection with an empty
		' name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command text is the procedure name, and the parameters below are bound by name. Each
		' name must therefore match a parameter the procedure declares.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetFDDatePeriod")

		' A ReturnValue parameter ignores the value given here. return_value is only overwritten
		' from it after execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each optional input maps a Nothing argument to DBNull.Value, so the procedure receives
		' SQL NULL. For example, p_fromdate = Nothing sends @p_fromDate as NULL, while a value is
		' sent as a DateTime.
		If (p_fromdate.HasValue) Then
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If (p_todate.HasValue) Then
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If (p_returnperiodindays.HasValue) Then
			db.AddParameter(cmd, "@p_ReturnPeriodInDays", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_returnperiodindays)
		Else
			db.AddParameter(cmd, "@p_ReturnPeriodInDays", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If (p_returnperiodindaysmonths.HasValue) Then
			db.AddParameter(cmd, "@p_ReturnPeriodInDaysMonths", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_returnperiodindaysmonths)
		Else
			db.AddParameter(cmd, "@p_ReturnPeriodInDaysMonths", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Unlike the inputs above, these four are added without a HasValue check. The current
		' argument value is passed straight through as the parameter value.
		db.AddParameter(cmd, "@p_TotalDays", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_totaldays)
		db.AddParameter(cmd, "@p_FirstBrokenDays", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_firstbrokendays)
		db.AddParameter(cmd, "@p_LastBrokenDays", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_lastbrokendays)
		db.AddParameter(cmd, "@p_Months", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_months)
		' @error is the procedure's text channel back to the caller. Because it is InputOutput,
		' the caller's current string is also sent in.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An output string parameter needs an explicit size to hold the returned value. 4000
		' bounds how much text the procedure can hand back through @error.
		cmd.Parameters("@error").Size = 4000
		' @debug follows the same Nothing-to-NULL rule as the other optional inputs.
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from ConfigManager.CommandTimeOut and applies to this execution
			' only.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' Without a transaction, the data block manages its own connection. With one, the
			' command runs on the transaction's connection so that it takes part in that
			' transaction.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(cmd)
			Else
				dataSet = db.ExecuteDataSet(cmd, transaction)
			End If

			' Output values are read from the command after the result sets are loaded. A NULL
			' output leaves the ByRef argument untouched rather than setting it to Nothing. For
			' example, if p_months was 3 going in and the procedure sets @p_Months to NULL, the
			' caller still sees 3.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@p_TotalDays"))) Then p_totaldays = CType(db.GetParameterValue(cmd, "@p_TotalDays"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@p_FirstBrokenDays"))) Then p_firstbrokendays = CType(db.GetParameterValue(cmd, "@p_FirstBrokenDays"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@p_LastBrokenDays"))) Then p_lastbrokendays = CType(db.GetParameterValue(cmd, "@p_LastBrokenDays"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@p_Months"))) Then p_months = CType(db.GetParameterValue(cmd, "@p_Months"), Int32?)
			' [error] is overwritten only when @error comes back non-NULL. A caller that passes
			' Nothing in and still has Nothing afterwards knows the procedure left @error NULL.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' Connection cleanup is skipped when a transaction was supplied, because that
			' connection belongs to the transaction and closing it would end the caller's unit of
			' work.
			If transaction Is Nothing Then
				If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' Uses the default connection with no transaction, forwarding to the full overload with both
	''' set to Nothing.
	''' </summary>
	Public Shared Function pr_x_GetFDTransferTransaction(ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDTransferTransaction(Nothing, return_value, fdtransferid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_x_GetFDTransferTransaction(ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_GetFDTransferTransaction(Nothing, return_value, fdtransferid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_GetFDTransferTransaction(transaction As DbTransaction, ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDTransferTransaction(transaction, return_value, fdtransferid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_x_GetFDTransferTransaction(transaction As DbTransaction, ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetFDTransferTransaction")

		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A missing fdtransferid is sent as NULL, leaving it to the procedure to decide how to
		' treat an absent key.
		If (fdtransferid.HasValue) Then
			db.AddParameter(cmd, "@fdTransferId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, fdtransferid)
		Else
			db.AddParameter(cmd, "@fdTransferId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(cmd)
			Else
				dataSet = db.ExecuteDataSet(cmd, transaction)
			End If

			' As above, NULL outputs leave return_value and [error] at the values the caller
			' passed in.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this call used on its own is closed here. A transaction's
			' connection stays open for the caller to commit or roll back.
			If transaction Is Nothing Then
				If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' Default-connection, non-transactional entry point for the voucher procedure. It forwards
	''' with Nothing for both the transaction and the connection name.
	''' </summary>
	Public Shared Function pr_x_GetFDTransferTransactionVoucher(ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDTransferTransactionVoucher(Nothing, return_value, fdtransferid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_x_GetFDTransferTransactionVoucher(ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_GetFDTransferTransactionVoucher(Nothing, return_value, fdtransferid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_GetFDTransferTransactionVoucher(transaction As DbTransaction, ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDTransferTransactionVoucher(transaction, return_value, fdtransferid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_x_GetFDTransferTransactionVoucher(transaction As DbTransaction, ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetFDTransferTransactionVoucher")

		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (fdtransferid.HasValue) Then
			db.AddParameter(cmd, "@fdTransferid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, fdtransferid)
		Else
			db.AddParameter(cmd, "@fdTransferid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(cmd)
			Else
				dataSet = db.ExecuteDataSet(cmd, transaction)
			End If

			' Outputs are read only after execution succeeds. An exception from ExecuteDataSet
			' skips these lines, so the ByRef arguments keep their incoming values.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' Entry point that adds a transaction date to the transfer key. It forwards with Nothing for
	''' the transaction and the connection name.
	''' </summary>
	Public Shared Function pr_x_GetFDTransferTransactionVoucherPass(ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByVal transactiondate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDTransferTransactionVoucherPass(Nothing, return_value, fdtransferid, transactiondate, [error], debug, Nothing)
	End Function
	Public Shared Function pr_x_GetFDTransferTransactionVoucherPass(ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByVal transactiondate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_GetFDTransferTransactionVoucherPass(Nothing, return_value, fdtransferid, transactiondate, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_GetFDTransferTransactionVoucherPass(transaction As DbTransaction, ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByVal transactiondate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFDTransferTransactionVoucherPass(transaction, return_value, fdtransferid, transactiondate, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full overload for pr_x_GetFDTransferTransactionVoucherPass. Two optional inputs are each
	''' turned into NULL when Nothing, followed by the shared execute, read-back and cleanup steps.
	''' </summary>
	Public Shared Function pr_x_GetFDTransferTransactionVoucherPass(transaction As DbTransaction, ByRef return_value As Int32?, ByVal fdtransferid As Int32?, ByVal transactiondate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetFDTransferTransactionVoucherPass")

		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (fdtransferid.HasValue) Then
			db.AddParameter(cmd, "@fdTransferid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, fdtransferid)
		Else
			db.AddParameter(cmd, "@fdTransferid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' transactiondate is sent as DbType.DateTime. Nothing becomes NULL, so the procedure
		' rather than this code chooses any fallback date.
		If (transactiondate.HasValue) Then
			db.AddParameter(cmd, "@transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, transactiondate)
		Else
			db.AddParameter(cmd, "@transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(cmd)
			Else
				dataSet = db.ExecuteDataSet(cmd, transaction)
			End If

			' Only the return code and @error are read back. The transfer key and date are
			' input-only and are never written to.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' As with the other procedures, connection cleanup runs only when no transaction was
			' passed.
			If transaction Is Nothing Then
				If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	Public Shared Function pr_x_GetFdAfWithPreTran(ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByVal p_accountheadid As Int32?, ByVal p_trandescid As Int32?, ByVal p_transactionid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFdAfWithPreTran(Nothing, return_value, p_accountid, p_accountheadid, p_trandescid, p_transactionid, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Uses the named connection with no transaction. The name is passed on unchanged, together
	''' with Nothing for the transaction.
	''' </summary>
	Public Shared Function pr_x_GetFdAfWithPreTran(ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByVal p_accountheadid As Int32?, ByVal p_trandescid As Int32?, ByVal p_transactionid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_GetFdAfWithPreTran(Nothing, return_value, p_accountid, p_accountheadid, p_trandescid, p_transactionid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Joins the caller's transaction and passes Nothing as the connection string name, so the
	''' default connection name is chosen.
	''' </summary>
	Public Shared Function pr_x_GetFdAfWithPreTran(transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByVal p_accountheadid As Int32?, ByVal p_trandescid As Int32?, ByVal p_transactionid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_x_GetFdAfWithPreTran(transaction, return_value, p_accountid, p_accountheadid, p_trandescid, p_transactionid, [error], debug, Nothing)
	End Function

End Class
