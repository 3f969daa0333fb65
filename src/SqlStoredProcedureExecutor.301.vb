' Wraps SQL Server stored procedures for reports as shared functions that build a command, bind
' nullable inputs, run it through the Enterprise Library data block and return the result as a
' DataSet. Each procedure has up to four overloads. Three of them forward to a full form, passing
' Nothing for the transaction, the connection string name or both. The full form picks a Database
' and adds one parameter per procedure argument, mapping unset Nullable values to DBNull. It then
' executes, with or without the caller's transaction, copies the return value and any @error text
' back through ByRef arguments, and closes the connection only when it opened it outside a
' transaction.
Option Strict Off
Option Explicit On

Imports Microsoft.Practices.EnterpriseLibrary.Data
imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Partial Public Class SqlStoredProcedureExecutor


#Region "get salary batch transaction"
	'Select salary batch transaction
	Public Shared Function pr_x_r_GetSalaryBatchTransaction(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of Date), p_batchno As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' A new Database is created on every call from the chosen connection string name, so
		' nothing is cached or shared between calls.
		Dim db As Database

		' Nothing and "" are treated alike, and both fall back to
		' ConfigManager.ConnectionStringName; any other text must name a configured connection
		' string.
		If(String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' Parameters are added by name below, so each name must match the procedure's declared
		' parameter.
		dbCommand = db.GetStoredProcCommand("pr_x_r_GetSalaryBatchTransaction")
		' For a ReturnValue parameter the value supplied here is not sent to the server; it only
		' receives the procedure's RETURN code after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An unset Nullable is sent as DBNull.Value so the procedure receives SQL NULL; for
		' example p_transactiondate = Nothing gives @p_transactionDate = NULL, while a set value
		' is passed as it is, time of day included.
		If p_transactiondate.HasValue Then
			db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else 
			db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Same mapping for the batch number: Nothing becomes NULL and 0 is sent as 0, so zero and
		' 'not given' stay distinct.
		If p_batchno.HasValue Then
			db.AddParameter(dbCommand, "@p_BatchNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchno)
		Else 
			db.AddParameter(dbCommand, "@p_BatchNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' InputOutput carries the caller's current [error] text into the procedure and brings the
		' procedure's message back out in the same parameter.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit size before execution; a message
		' longer than 4000 characters comes back cut to its first 4000.
		dbCommand.Parameters("@error").Size = 4000
		' Debug follows the same rule: True or False is sent as a bit, and Nothing becomes NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else 
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The timeout, in seconds, comes from configuration and is set before either execution
			' branch, so both paths use it.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' Without a transaction the data block opens its own connection for this call; with
			' one, the command runs on the transaction's connection, sees its uncommitted changes
			' and is rolled back with it.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Output values are readable only after ExecuteDataSet has finished. The DBNull check
			' leaves the caller's ByRef value unchanged when nothing came back. On an exception
			' this line is not reached, so both ByRef values keep what the caller passed in.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' The procedure's message replaces the caller's [error] text only when the parameter
			' is not NULL after execution.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
			End If
			' The Finally block still runs after this Return, so the connection check happens
			' before the DataSet reaches the caller.
			Return dataSet
		Catch generatedExceptionName As Exception
			Throw generatedExceptionName
		Finally
			' A connection tied to the caller's transaction is left open so the caller can keep
			' using it and later commit or roll back. Only a connection this call opened itself is
			' closed, and the Nothing check stops the Finally block from failing when no
			' connection was attached to the command.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
#End Region
#Region "get securtiy wise analysis of loan and advances"
	'1
	Public Shared Function pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_dividingvalue As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Runs with no transaction and the default connection string. return_value and [error] are
		' handed on ByRef, so updates made by the full overload reach this method's caller.
		Dim dataSet As DataSet = pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(Nothing, return_value, p_date, p_orgelementid, p_dividingvalue, [error], debug, Nothing)
		Return dataSet
	End Function
	'2
	Public Shared Function pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_dividingvalue As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Runs with no transaction against the named connection string; an empty name still falls
		' back to the default.
		Dim dataSet As DataSet = pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(Nothing, return_value, p_date, p_orgelementid, p_dividingvalue, [error], debug, connectionStringName)
		Return dataSet
	End Function
	'3
	Public Shared Function pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_dividingvalue As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction. The Nothing name only decides which Database
		' object builds the command, because execution uses the transaction's own connection.
		Dim dataSet As DataSet = pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(transaction, return_value, p_date, p_orgelementid, p_dividingvalue, [error], debug, Nothing)
		Return dataSet
	End Function
	'4
	Public Shared Function pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_dividingvalue As System.Nullable(Of Decimal), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Full form: choose the database, add the return, input, error and debug parameters,
		' execute, copy the outputs back, then close the connection if this call owns it.
		Dim db As Database

		If(String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' The procedure name is passed exactly as spelled, so it must match the database object's
		' name.
		dbCommand = db.GetStoredProcCommand("pr_x_r_GetSecurtiyWiseAnalysisOfLoanAndAdvances")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The report date is sent with its time part unchanged. Nothing becomes NULL, and the
		' procedure decides how to treat that.
		If p_date.HasValue Then
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else 
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' An organisation element id of Nothing is sent as NULL rather than 0.
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else 
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' DbType.Currency maps to the SQL Server money type, which keeps four decimal places, so
		' the dividing value is bound at that precision.
		If p_dividingvalue.HasValue Then
			db.AddParameter(dbCommand, "@p_DividingValue", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_dividingvalue)
		Else 
			db.AddParameter(dbCommand, "@p_DividingValue", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Same in/out error channel and 4000-character limit as the other procedures that take
		' @error.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		' Debug is optional; Nothing sends NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else 
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' The choice of execution overload is what decides whether the Finally block may close
			' the connection.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' The RETURN code is copied back only when it is not NULL; an exception skips this,
			' and the caller keeps its old value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
			End If
			Return dataSet
		Catch generatedExceptionName As Exception
			Throw generatedExceptionName
		Finally
			' Same ownership rule: with a transaction the connection stays open for the caller.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
#End Region
#Region "get society wise report of loans and overdue"
	'1
	Public Shared Function pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(ByRef return_value As System.Nullable(Of Integer), p_clientid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_asondate As System.Nullable(Of Date), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Runs with no transaction and the default connection; all four filters are forwarded in
		' declared order.
		Dim dataSet As DataSet = pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(Nothing, return_value, p_clientid, p_fromdate, p_todate, p_asondate, [error], debug, Nothing)
		Return dataSet
	End Function
	'2
	Public Shared Function pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(ByRef return_value As System.Nullable(Of Integer), p_clientid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_asondate As System.Nullable(Of Date), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Named-connection form without a transaction.
		Dim dataSet As DataSet = pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(Nothing, return_value, p_clientid, p_fromdate, p_todate, p_asondate, [error], debug, connectionStringName)
		Return dataSet
	End Function
	'3
	Public Shared Function pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_clientid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_asondate As System.Nullable(Of Date), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Transaction form that uses the default connection name to build the command.
		Dim dataSet As DataSet = pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(transaction, return_value, p_clientid, p_fromdate, p_todate, p_asondate, [error], debug, Nothing)
		Return dataSet
	End Function
	'4
	Public Shared Function pr_x_r_GetSocietyWiseReportOfLoansAndOverdue(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_clientid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_asondate As System.Nullable(Of Date), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Full form for this report; it shares the build, execute and copy-back sequence used by
		' the other full overloads.
		Dim db As Database

		' An empty connectionStringName selects the configured default.
		If(String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' The command targets this report procedure by its exact name.
		dbCommand = db.GetStoredProcCommand("pr_x_r_GetSocietyWiseReportOfLoansAndOverdue")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Client id, from date, to date and as-on date are each optional, and each unset one is
		' sent as NULL.
		If p_clientid.HasValue Then
			db.AddParameter(dbCommand, "@p_ClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clientid)
		Else 
			db.AddParameter(dbCommand, "@p_ClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The two range dates are sent as they are, with no ordering check; a from date later than
		' the to date reaches the procedure unchanged.
		If p_fromdate.HasValue Then
			db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else 
			db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Time of day is not stripped, so a to date of midnight on a day is passed as that exact
		' instant.
		If p_todate.HasValue Then
			db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else 
			db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The as-on date is bound separately from the range and follows the same NULL rule.
		If p_asondate.HasValue Then
			db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else 
			db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is added before @Debug, and both exist for this procedure as for most others
		' here.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else 
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' A missing transaction means a self-managed connection, which the Finally block below
			' may close.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' The error text is copied back only when the procedure set a non-NULL value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
			End If
			Return dataSet
		Catch generatedExceptionName As Exception
			Throw generatedExceptionName
		Finally
			' The connection stays open when it belongs to the caller's transaction.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
#End Region
#Region "get standing inst status"
	'1
	Public Shared Function pr_x_r_GetStandingInstStatus(ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_accountheadid As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean)) As DataSet
		' This procedure takes no error argument, so only return_value is passed ByRef.
		Dim dataSet As DataSet = pr_x_r_GetStandingInstStatus(Nothing, return_value, p_date, p_accountheadid, p_accountid, debug, Nothing)
		Return dataSet
	End Function
	'2
	Public Shared Function pr_x_r_GetStandingInstStatus(ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_accountheadid As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Named-connection form without a transaction.
		Dim dataSet As DataSet = pr_x_r_GetStandingInstStatus(Nothing, return_value, p_date, p_accountheadid, p_accountid, debug, connectionStringName)
		Return dataSet
	End Function
	'3
	Public Shared Function pr_x_r_GetStandingInstStatus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_accountheadid As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean)) As DataSet
		' Transaction form; execution uses the transaction's connection.
		Dim dataSet As DataSet = pr_x_r_GetStandingInstStatus(transaction, return_value, p_date, p_accountheadid, p_accountid, debug, Nothing)
		Return dataSet
	End Function
	'4
	Public Shared Function pr_x_r_GetStandingInstStatus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date), p_accountheadid As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Full form; unlike most procedures here it binds no @error parameter, so the RETURN code
		' is its only output besides the DataSet.
		Dim db As Database

		If(String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' The command targets the standing-instruction status procedure by name.
		dbCommand = db.GetStoredProcCommand("pr_x_r_GetStandingInstStatus")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_date.HasValue Then
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else 
			db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The account head id and account id are independent optional filters, and each one left
		' as Nothing is sent as NULL.
		If p_accountheadid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else 
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_accountid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else 
			db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The debug parameter is named @debug here, spelled in lower case, as the other parameters
		' are matched to this procedure by name.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else 
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' With no @error parameter, only the RETURN code is read back after execution.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			Return dataSet
		Catch generatedExceptionName As Exception
			Throw generatedExceptionName
		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
#End Region
#Region "get start financial year date"
	'1
	Public Shared Function pr_x_r_GetStartFinancialYearDate(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Takes no report filters; only the error text and debug flag are passed on.
		Dim dataSet As DataSet = pr_x_r_GetStartFinancialYearDate(Nothing, return_value, [error], debug, Nothing)
		Return dataSet
	End Function
	'2
	Public Shared Function pr_x_r_GetStartFinancialYearDate(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Named-connection form without a transaction.
		Dim dataSet As DataSet = pr_x_r_GetStartFinancialYearDate(Nothing, return_value, [error], debug, connectionStringName)
		Return dataSet
	End Function
	'3
	Public Shared Function pr_x_r_GetStartFinancialYearDate(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Transaction form with the default connection name.
		Dim dataSet As DataSet = pr_x_r_GetStartFinancialYearDate(transaction, return_value, [error], debug, Nothing)
		Return dataSet
	End Function
	'4
	Public Shared Function pr_x_r_GetStartFinancialYearDate(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Full form; the procedure is called with only the return, error and debug parameters.
		Dim db As Database

		If(String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' No input filters are bound, so the result depends only on what the procedure reads for
		' itself.
		dbCommand = db.GetStoredProcCommand("pr_x_r_GetStartFinancialYearDate")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The caller's [error] text is still sent in, since the parameter is InputOutput even
		' here.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else 
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' Same configured timeout as the other procedures.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Both outputs are copied back under the same NULL checks used elsewhere.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
			End If
			Return dataSet
		Catch generatedExceptionName As Exception
			Throw generatedExceptionName
		Finally
			' The self-opened connection is closed; a transaction's connection is left to the
			' caller.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
#End Region
#Region "get tb template report"
	'1
	Public Shared Function pr_x_r_GetTBTemplateReport(ByRef return_value As System.Nullable(Of Integer), p_userdefinedtemplateid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_displayallheads As System.Nullable(Of Boolean), p_showclosingzerobalance As System.Nullable(Of Boolean), p_tbtype As System.Nullable(Of Integer), p_extcounterid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards nine report arguments by position. Several share a type, for example the
		' template id, org element id, TB type and ext counter id are all Nullable Integer and the
		' two dates are both Nullable Date. Swapping any two of them would still compile but bind
		' the wrong values.
		Dim dataSet As DataSet = pr_x_r_GetTBTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, p_tbtype, p_extcounterid, [error], debug, Nothing)
		Return dataSet
	End Function
	'2
	Public Shared Function pr_x_r_GetTBTemplateReport(ByRef return_value As System.Nullable(Of Integer), p_userdefinedtemplateid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_displayallheads As System.Nullable(Of Boolean), p_showclosingzerobalance As System.Nullable(Of Boolean), p_tbtype As System.Nullable(Of Integer), p_extcounterid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Named-connection form; the same positional order must be kept when forwarding.
		Dim dataSet As DataSet = pr_x_r_GetTBTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, p_tbtype, p_extcounterid, [error], debug, connectionStringName)
		Return dataSet
	End Function
	'3
	Public Shared Function pr_x_r_GetTBTemplateReport(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_userdefinedtemplateid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_orgelementid As System.Nullable(Of Integer), p_displayallheads As System.Nullable(Of Boolean), p_showclosingzerobalance As System.Nullable(Of Boolean), p_tbtype As System.Nullable(Of Integer), p_extcounterid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Transaction form; passes Nothing for the connection name, so the default database builds
		' the command while execution uses the transaction's connection.
		Dim dataSet As DataSet = pr_x_r_GetTBTemplateReport(transaction, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, p_tbtype, p_extcounterid, [error], debug, Nothing)
		Return dataSet
	End Function
#End Region
End Class
