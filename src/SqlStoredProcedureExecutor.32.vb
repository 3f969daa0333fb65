' Wraps six reporting stored procedures in shared functions that each return all of a procedure's
' result sets as a DataSet, using the Enterprise Library Data block. For each procedure, the
' shorter overloads supply Nothing for the transaction, the connection string name, or both, and
' then call the full overload, which does all the work. The full overload picks a Database from
' the named or configured connection string and builds a stored-procedure command with a
' return-value slot, nullable inputs, an input-output @error text and a @Debug flag. It runs the
' command inside or outside the caller's transaction, then copies the return code and error text
' back through ByRef arguments. No state is kept between calls, since each call creates its own
' Database and command.
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Pr_x_r_GetStatementOfSundryDebtors "

	''' <summary>Executes Pr_x_r_GetStatementOfSundryDebtors </summary>
	Public Shared Function Pr_x_r_GetStatementOfSundryDebtors(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Passes Nothing as the connection string name, so the full overload uses the configured
		' default database. The transaction is passed through unchanged, and Nothing means the
		' call runs on a connection of its own.
		Return Pr_x_r_GetStatementOfSundryDebtors(transaction, return_value, p_date, p_accountheadid, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetStatementOfSundryDebtors </summary>
	Public Shared Function Pr_x_r_GetStatementOfSundryDebtors(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' The steps must stay in this order: choose the database, add every parameter, set the
		' timeout, execute, then read the outputs. Output parameters hold the procedure's values
		' only after execution has consumed every result set, so the reads must come after
		' ExecuteDataSet.
		Dim db As Database

		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			' Nothing and an empty name both fall back to the configured default name. Any other
			' name is handed straight to CreateDatabase, which must find it in configuration.
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' GetStoredProcCommand makes the command a stored-procedure call, so the procedure name is
		' the command text and the parameters below are bound by name.
		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStatementOfSundryDebtors")

		' The server fills the return-value slot. Whatever the caller passed in return_value is
		' not sent as input, and it is replaced afterwards only if a non-null code comes back.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An empty nullable input is sent as DBNull.Value, so the parameter is always present and
		' the procedure receives SQL NULL instead of any default it declares. For example, p_date
		' = Nothing with p_accountheadid = 7 sends @p_Date = NULL and @p_AccountHeadId = 7.
		If p_date.HasValue Then
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountheadid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error goes both ways: the caller's current text is sent in, and the procedure's text
		' comes back through the same ByRef argument.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs a size so the provider can hold the returned
		' text. It must be set before execution, and it caps the message the procedure can return
		' at 4000 characters.
		dbCommand.Parameters("@error").Size = 4000
		' @Debug follows the same null rule as the other inputs, so leaving debug empty sends NULL
		' rather than False.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from shared configuration, so every procedure here gets the same
			' limit, applied to this one command.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

			' Execute the command and return the results
			Dim returnValue As DataSet
			' Without a transaction, the Database opens and releases a connection just for this
			' call. With one, the command runs on the transaction's connection, so its reads see
			' the caller's uncommitted work.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Each output is checked for DBNull before it is copied, so a NULL from the procedure
			' leaves the caller's ByRef variable as it was. For example, if the caller passed
			' [error] = "none" and the procedure leaves @error NULL, the caller still sees "none".
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				' The lookup names must match the names used when the parameters were added. The
				' cast targets Nullable(Of Int32) to match the ByRef argument.
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this method is responsible for is closed here. With a transaction,
			' the connection belongs to the caller, and closing it would leave the transaction
			' unusable for later commands. The Nothing and state checks skip a connection that was
			' never attached or is already closed.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region " Pr_x_r_GetStockStatementDueDateRegister "

	''' <summary>Executes Pr_x_r_GetStockStatementDueDateRegister </summary>
	Public Shared Function Pr_x_r_GetStockStatementDueDateRegister(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs outside any transaction on the default connection by passing Nothing for both the
		' transaction and the connection string name.
		Return Pr_x_r_GetStockStatementDueDateRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetStockStatementDueDateRegister </summary>
	Public Shared Function Pr_x_r_GetStockStatementDueDateRegister(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Uses the named connection string without a transaction. An empty name still selects the
		' configured default in the full overload.
		Return Pr_x_r_GetStockStatementDueDateRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function

	''' <summary>Executes Pr_x_r_GetStockStatementDueDateRegister </summary>
	Public Shared Function Pr_x_r_GetStockStatementDueDateRegister(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Keeps the caller's transaction and leaves the choice of connection to configuration.
		Return Pr_x_r_GetStockStatementDueDateRegister(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetStockStatementDueDateRegister </summary>
	Public Shared Function Pr_x_r_GetStockStatementDueDateRegister(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Follows the same sequence as the first procedure's full overload, with an account filter
		' and a date range as inputs.
		Dim db As Database

		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStockStatementDueDateRegister")

		' As elsewhere, the value passed for the return slot has no effect on the call.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The two dates are sent independently, so either end of the range can be NULL on its own.
		' They are not compared here, so a from date later than the to date reaches the procedure
		' unchanged.
		If p_fromdate.HasValue Then
			db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate.HasValue Then
			db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's error text is sent in and may be overwritten by the procedure's message.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Set after AddParameter, but it must be set before ExecuteDataSet, or the returned text
		' has no room.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

			' Execute the command and return the results
			Dim returnValue As DataSet
			' A supplied transaction decides the connection, and the call then shares the caller's
			' commit or rollback.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Copied only when non-null, so the caller's earlier return_value survives a NULL
			' result.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The caller's transaction connection is left open here; only a connection this call
			' opened for itself is closed.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region " Pr_x_r_GetStopPaymentRegister "

	''' <summary>Executes Pr_x_r_GetStopPaymentRegister </summary>
	Public Shared Function Pr_x_r_GetStopPaymentRegister(ByRef return_value As Nullable(Of Integer), p_accounttype As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_chequedate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' The simplest overload: no transaction, default connection, with three optional filters.
		Return Pr_x_r_GetStopPaymentRegister(Nothing, return_value, p_accounttype, p_accountheadid, p_chequedate, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetStopPaymentRegister </summary>
	Public Shared Function Pr_x_r_GetStopPaymentRegister(ByRef return_value As Nullable(Of Integer), p_accounttype As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_chequedate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Selects a named connection string and still runs outside a transaction.
		Return Pr_x_r_GetStopPaymentRegister(Nothing, return_value, p_accounttype, p_accountheadid, p_chequedate, [error], debug, connectionStringName)
	End Function

	''' <summary>Executes Pr_x_r_GetStopPaymentRegister </summary>
	Public Shared Function Pr_x_r_GetStopPaymentRegister(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accounttype As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_chequedate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs within the caller's transaction on the configured default database.
		Return Pr_x_r_GetStopPaymentRegister(transaction, return_value, p_accounttype, p_accountheadid, p_chequedate, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetStopPaymentRegister </summary>
	Public Shared Function Pr_x_r_GetStopPaymentRegister(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accounttype As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_chequedate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Sends three optional filters (account type, account head and cheque date), each turned
		' into NULL independently when empty, and then runs the same execute-and-read-back
		' sequence.
		Dim db As Database

		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStopPaymentRegister")

		' The return-value parameter is added first, but ordering by position has no effect,
		' because every parameter is bound by name.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An account type with no value becomes NULL rather than zero, so the procedure can tell
		' "no filter" from a real type 0.
		If p_accounttype.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype)
		Else
			db.AddParameter(dbCommand, "@p_AccountType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountheadid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_chequedate.HasValue Then
			db.AddParameter(dbCommand, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_chequedate)
		Else
			db.AddParameter(dbCommand, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The error text here uses the same two-way ByRef channel as the other procedures.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' This allows up to 4000 characters of returned message; longer text would not fit.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The configured timeout applies to the whole execution, including filling every
			' result table.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

			' Execute the command and return the results
			Dim returnValue As DataSet
			' The choice of ExecuteDataSet overload depends only on whether a transaction object
			' was passed.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' These reads happen after the DataSet is filled, which is when output values become
			' available.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The Finally block runs whether execution succeeded or threw, so a self-opened
			' connection does not stay open after a failure.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region " Pr_x_r_GetTDSReport "

	''' <summary>Executes Pr_x_r_GetTDSReport </summary>
	Public Shared Function Pr_x_r_GetTDSReport(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs outside a transaction on the default connection, filtering by account head and a
		' single date.
		Return Pr_x_r_GetTDSReport(Nothing, return_value, p_accountheadid, p_date, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetTDSReport </summary>
	Public Shared Function Pr_x_r_GetTDSReport(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Runs outside a transaction on the named connection string.
		Return Pr_x_r_GetTDSReport(Nothing, return_value, p_accountheadid, p_date, [error], debug, connectionStringName)
	End Function

	''' <summary>Executes Pr_x_r_GetTDSReport </summary>
	Public Shared Function Pr_x_r_GetTDSReport(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction and selects the default connection.
		Return Pr_x_r_GetTDSReport(transaction, return_value, p_accountheadid, p_date, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetTDSReport </summary>
	Public Shared Function Pr_x_r_GetTDSReport(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Takes the account head before the date, the reverse of the first procedure. The
		' differing types (Integer and DateTime) keep a swapped call from compiling.
		Dim db As Database

		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetTDSReport")

		' The return code is read back only after execution, as in the other procedures.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid.HasValue Then
			' This account parameter is written with a capital P. Names are sent exactly as
			' written, so any change here must match the procedure's declaration.
			db.AddParameter(dbCommand, "@P_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@P_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' An empty date is sent as NULL and never replaced with a default date.
		If p_date.HasValue Then
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The error buffer size must be set before execution.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

			' Execute the command and return the results
			Dim returnValue As DataSet
			' With Nothing, the Database manages the connection. Otherwise, the transaction's
			' connection is used.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				' The value comes from the server's return slot and is copied only when non-null.
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region " Pr_x_r_GetTermDepositAndDetail "

	''' <summary>Executes Pr_x_r_GetTermDepositAndDetail </summary>
	Public Shared Function Pr_x_r_GetTermDepositAndDetail(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs outside a transaction on the default connection, filtering by account head and
		' date.
		Return Pr_x_r_GetTermDepositAndDetail(Nothing, return_value, p_accountheadid, p_date, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetTermDepositAndDetail </summary>
	Public Shared Function Pr_x_r_GetTermDepositAndDetail(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Runs outside a transaction on a named connection string.
		Return Pr_x_r_GetTermDepositAndDetail(Nothing, return_value, p_accountheadid, p_date, [error], debug, connectionStringName)
	End Function

	''' <summary>Executes Pr_x_r_GetTermDepositAndDetail </summary>
	Public Shared Function Pr_x_r_GetTermDepositAndDetail(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction and selects the default connection.
		Return Pr_x_r_GetTermDepositAndDetail(transaction, return_value, p_accountheadid, p_date, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetTermDepositAndDetail </summary>
	Public Shared Function Pr_x_r_GetTermDepositAndDetail(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Builds the same account-head and date inputs as the TDS report and runs the same flow
		' against a different procedure name.
		Dim db As Database

		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is passed as a literal, so renaming the procedure means changing this
		' string.
		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetTermDepositAndDetail")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A missing date goes to the procedure as NULL, and the procedure decides what that means.
		If p_date.HasValue Then
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Output text longer than 4000 characters does not fit this buffer.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

			' Execute the command and return the results
			Dim returnValue As DataSet
			' Any DataSet returned holds every result set the procedure produced.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' The caller's error text is replaced only when the procedure returns a non-null
			' message.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is left open for a transaction, because the caller still owns it.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region


#Region " Pr_x_r_GetTermDepositRegister "

	''' <summary>Executes Pr_x_r_GetTermDepositRegister </summary>
	Public Shared Function Pr_x_r_GetTermDepositRegister(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' The full overload comes first in this region. VB chooses overloads by signature, so this
		' ordering has no effect on calls.
		Dim db As Database

		' A name that is Nothing or empty selects the configured default connection string.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("Pr_x_r_GetTermDepositRegister")

		' The return slot is filled by the server, and the caller's incoming value is not sent.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid.HasValue Then
			' These parameter names use lower-case spelling (@p_accountHeadId, @p_fromDate,
			' @p_toDate, @debug), unlike the other procedures. They are sent as written, so edits
			' must match this procedure's declaration.
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Each end of the date range becomes NULL on its own when it has no value.
		If p_fromdate.HasValue Then
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate.HasValue Then
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The size must be set before execution so the returned message has room.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			' @debug is not read back, so its spelling matters only to the procedure. The two
			' read-back names, @RETURN_VALUE and @error, must stay identical to the names added
			' above.
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The shared configured timeout applies to this command.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' A transaction, when given, supplies the connection and ties this read to the
			' caller's unit of work.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' The output is copied back only when it is non-null, leaving the caller's earlier
			' value otherwise.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this call opened it without a transaction.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>Executes Pr_x_r_GetTermDepositRegister </summary>
	Public Shared Function Pr_x_r_GetTermDepositRegister(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs outside a transaction on the default connection.
		Return Pr_x_r_GetTermDepositRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>Executes Pr_x_r_GetTermDepositRegister </summary>
	Public Shared Function Pr_x_r_GetTermDepositRegister(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Runs outside a transaction on the named connection string.
		Return Pr_x_r_GetTermDepositRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function

	''' <summary>Executes Pr_x_r_GetTermDepositRegister </summary>
	Public Shared Function Pr_x_r_GetTermDepositRegister(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction and selects the default connection.
		Return Pr_x_r_GetTermDepositRegister(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
	End Function
#End Region

End Class
