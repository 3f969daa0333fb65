' Runs report stored procedures through the Enterprise Library Database abstraction and hands
' their result sets back as a DataSet. Shorter overloads fill in Nothing for the transaction, the
' connection string name, or both, and forward to a full overload. The full overload does the work
' in a fixed order. It picks a database, builds a stored-procedure command and adds a return-value
' slot. It then adds one input per argument, with DBNull standing in for an empty Nullable, plus
' an in/out error string and a debug flag. It runs the command and copies the return value and
' error text back into the caller's ByRef arguments. If it opened its own connection, it closes
' that connection again.
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_r_GetDailyDepositDueRegister"

''' <summary>
''' Full overload for the daily deposit register. transaction may be Nothing, which makes the call
''' stand alone, and connectionStringName may be omitted. return_value and [error] are ByRef because
''' the procedure's status and message are written back into them after a successful run.
''' </summary>
Public Shared Function Pr_x_r_GetDailyDepositDueRegister( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByVal p_agentid As Nullable(Of  Int32) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet

	Dim db As Database = Nothing
	' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. For example,
	' passing "" and passing nothing at all both reach the default database; only a non-empty name
	' selects another configured database.
	If ( String.IsNullOrEmpty(connectionStringName) ) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	' The command text is the procedure name. Every parameter below is bound by name, so each name
	' must match a parameter the procedure declares, or the call fails when it runs.
	Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetDailyDepositDueRegister")

	' The value passed in return_value is only a seed. With ReturnValue direction, the provider
	' replaces it with the procedure's RETURN status once execution finishes.
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An empty Nullable is sent as DBNull.Value, so the procedure sees an explicit SQL NULL for
	' that filter rather than a parameter value of Nothing.
	If (p_fromdate.HasValue) Then
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
	Else
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_todate.HasValue) Then
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
	Else
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The agent filter follows the same rule. For example, p_agentid = Nothing sends @p_AgentId as
	' NULL, while p_agentid = 7 sends 7.
	If (p_agentid.HasValue) Then
		db.AddParameter(command, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
	Else
		db.AddParameter(command, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' @error is InputOutput, so the caller's current text goes in and the procedure's message
	' comes back. Size is set to 4000 because a variable-length output parameter needs a size to
	' hold the returned text. Anything longer than 4000 characters is cut at that length.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	' An empty debug flag is sent as NULL, which leaves the choice to whatever default or handling
	' the procedure applies to @Debug.
	If (debug.HasValue) Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Dim dataSet As DataSet

	Try
		' The timeout is read from ConfigManager on every call, so changing that setting affects
		' all these procedures alike.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		' Without a transaction, the library opens and uses its own connection. With one, the
		' command runs on the transaction's connection and takes part in that unit of work.
		If transaction Is Nothing Then
			dataSet = db.ExecuteDataSet(command)
		Else
			dataSet = db.ExecuteDataSet(command, transaction)
		End If
		' Output parameters are read only after ExecuteDataSet has finished reading the results.
		' The IsDBNull test means a NULL status leaves return_value as the caller passed it.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		' The same guard applies to the message. If the procedure leaves @error NULL, [error]
		' keeps whatever text the caller sent in.
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return dataSet
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed only when this method ran without a transaction. A
		' caller-supplied transaction's connection must stay open so the caller can still commit
		' or roll back. The Nothing and Open checks avoid touching a connection that was never
		' assigned or is already closed.
		If transaction Is Nothing Then
			If Not (command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region

#Region "Pr_x_r_GetDayWiseReceiptPaymentCashBook"

''' <summary>
''' Simplest form for the day-wise cash book: no transaction, and the default connection string from
''' configuration.
''' </summary>
Public Shared Function Pr_x_r_GetDayWiseReceiptPaymentCashBook( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_accountheadid As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetDayWiseReceiptPaymentCashBook(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Adds an optional connection string name but still runs outside any transaction. Passing Nothing
''' here behaves exactly like the simplest form.
''' </summary>
Public Shared Function Pr_x_r_GetDayWiseReceiptPaymentCashBook( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_accountheadid As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet
	Return Pr_x_r_GetDayWiseReceiptPaymentCashBook(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, _
		[error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the caller's transaction on the default database; the caller owns the connection and
''' closes it.
''' </summary>
Public Shared Function Pr_x_r_GetDayWiseReceiptPaymentCashBook( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_accountheadid As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetDayWiseReceiptPaymentCashBook(transaction, return_value, p_accountheadid, p_fromdate, p_todate, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Full overload for the day-wise receipt and payment cash book. The account head is bound first,
''' then the date range, the error text and the debug flag. Binding is by name, so this order
''' matters only for readability.
''' </summary>
Public Shared Function Pr_x_r_GetDayWiseReceiptPaymentCashBook( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_accountheadid As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet

	Dim db As Database = Nothing
	' Choosing the database here, before any parameter is added, matters because AddParameter and
	' GetParameterValue run against this db instance.
	If ( String.IsNullOrEmpty(connectionStringName) ) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetDayWiseReceiptPaymentCashBook")

	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An account head with no value is sent as NULL. For example, p_accountheadid = Nothing with
	' both dates set passes only the date range as real values.
	If (p_accountheadid.HasValue) Then
		db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	Else
		db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_fromdate.HasValue) Then
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
	Else
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_todate.HasValue) Then
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
	Else
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The caller's [error] is sent as the input half. Passing Nothing gives the procedure a
	' parameter whose input value is Nothing rather than an empty string.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Dim dataSet As DataSet

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		' Same transaction split as the other full overloads: no transaction means a connection
		' that the Finally block below closes.
		If transaction Is Nothing Then
			dataSet = db.ExecuteDataSet(command)
		Else
			dataSet = db.ExecuteDataSet(command, transaction)
		End If
		' GetParameterValue returns Object, and the return value is assigned straight into the
		' Nullable(Of Int32) argument.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return dataSet
	Catch ex As Exception
		Throw ex
	Finally
		' A connection belonging to a caller's transaction is left open for the caller.
		If transaction Is Nothing Then
			If Not (command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region

#Region "Pr_x_r_GetExpiryOfCCLimitReminder"

''' <summary>
''' Shortest form for the CC limit expiry reminder: a date range only, with no transaction and the
''' default database.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfCCLimitReminder( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExpiryOfCCLimitReminder(Nothing, return_value, p_fromdate, p_todate, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Explicit connection string name, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfCCLimitReminder( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet
	Return Pr_x_r_GetExpiryOfCCLimitReminder(Nothing, return_value, p_fromdate, p_todate, _
		[error], debug, connectionStringName)
End Function

''' <summary>
''' Caller's transaction, default connection string.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfCCLimitReminder( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExpiryOfCCLimitReminder(transaction, return_value, p_fromdate, p_todate, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Full overload for the CC limit expiry reminder. It takes only the from and to dates besides the
''' shared error and debug parameters.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfCCLimitReminder( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet

	Dim db As Database = Nothing
	If ( String.IsNullOrEmpty(connectionStringName) ) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetExpiryOfCCLimitReminder")

	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' Either bound may be left empty. For example, p_fromdate = Nothing and p_todate = 31 March
	' sends a NULL lower bound and a real upper bound, and the procedure decides what a NULL bound
	' means.
	If (p_fromdate.HasValue) Then
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
	Else
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_todate.HasValue) Then
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
	Else
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The error buffer is sized to 4000 right after it is added, because the Parameters lookup by
	' "@error" needs the parameter to exist already.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Dim dataSet As DataSet

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		' ExecuteDataSet fills a DataSet holding every result set the procedure returns, in the
		' order the procedure produces them.
		If transaction Is Nothing Then
			dataSet = db.ExecuteDataSet(command)
		Else
			dataSet = db.ExecuteDataSet(command, transaction)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return dataSet
	Catch ex As Exception
		Throw ex
	Finally
		' This cleanup runs on both success and failure, so a standalone call does not leave its
		' connection open after an error.
		If transaction Is Nothing Then
			If Not (command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region

#Region "Pr_x_r_GetExpiryOfStockStatement"

''' <summary>
''' Shortest form for the stock statement expiry report, using the default database outside any
''' transaction.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfStockStatement( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExpiryOfStockStatement(Nothing, return_value, p_fromdate, p_todate, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Named database, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfStockStatement( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet
	Return Pr_x_r_GetExpiryOfStockStatement(Nothing, return_value, p_fromdate, p_todate, _
		[error], debug, connectionStringName)
End Function

''' <summary>
''' Caller's transaction, default database.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfStockStatement( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExpiryOfStockStatement(transaction, return_value, p_fromdate, p_todate, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Full overload for the stock statement expiry report. Its parameter set matches the CC limit
''' reminder: from date, to date, error and debug.
''' </summary>
Public Shared Function Pr_x_r_GetExpiryOfStockStatement( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_fromdate As Nullable(Of DateTime) , _
		ByVal p_todate As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet

	Dim db As Database = Nothing
	If ( String.IsNullOrEmpty(connectionStringName) ) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetExpiryOfStockStatement")

	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An empty Nullable date becomes DBNull.Value, so the procedure receives a NULL bound.
	If (p_fromdate.HasValue) Then
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
	Else
		db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_todate.HasValue) Then
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
	Else
		db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The ANSI type maps to a non-Unicode string, and the message text comes back through this one
	' buffer of at most 4000 characters.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Dim dataSet As DataSet

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		If transaction Is Nothing Then
			dataSet = db.ExecuteDataSet(command)
		Else
			dataSet = db.ExecuteDataSet(command, transaction)
		End If
		' Read after execution. A NULL status keeps the caller's seed value.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return dataSet
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed here only for standalone calls.
		If transaction Is Nothing Then
			If Not (command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region

#Region "Pr_x_r_GetExportImportDataOfClearing"

''' <summary>
''' Shortest form for the clearing export and import data. It takes a single date rather than a
''' range.
''' </summary>
Public Shared Function Pr_x_r_GetExportImportDataOfClearing( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExportImportDataOfClearing(Nothing, return_value, p_date, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Named database, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetExportImportDataOfClearing( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet
	Return Pr_x_r_GetExportImportDataOfClearing(Nothing, return_value, p_date, _
		[error], debug, connectionStringName)
End Function

''' <summary>
''' Caller's transaction, default database.
''' </summary>
Public Shared Function Pr_x_r_GetExportImportDataOfClearing( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExportImportDataOfClearing(transaction, return_value, p_date, _
		[error], debug, Nothing)
End Function

Public Shared Function Pr_x_r_GetExportImportDataOfClearing( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet

	Dim db As Database = Nothing
	If ( String.IsNullOrEmpty(connectionStringName) ) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetExportImportDataOfClearing")

	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' p_date = Nothing sends a NULL @p_date, leaving the procedure to interpret a missing date.
	If (p_date.HasValue) Then
		db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
	Else
		db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' In/out error text, buffered at 4000 characters as in the other procedures.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	If (debug.HasValue) Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Dim dataSet As DataSet

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		' The transaction choice also decides whether the Finally block below closes the
		' connection.
		If transaction Is Nothing Then
			dataSet = db.ExecuteDataSet(command)
		Else
			dataSet = db.ExecuteDataSet(command, transaction)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		' The message is converted to String only when it is not DBNull; otherwise the caller's
		' value is kept.
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return dataSet
	Catch ex As Exception
		Throw ex
	Finally
		' A standalone call closes its connection whether the run succeeded or failed.
		If transaction Is Nothing Then
			If Not (command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region

#Region "Pr_x_r_GetExportedTransactionRegister"

''' <summary>
''' Shortest form for the exported transaction register. It is filtered by a date plus bank and
''' branch list ids, runs without a transaction and uses the default database.
''' </summary>
Public Shared Function Pr_x_r_GetExportedTransactionRegister( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByVal p_banklistid As Nullable(Of  Int32) , _
		ByVal p_branchlistid As Nullable(Of  Int32) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExportedTransactionRegister(Nothing, return_value, p_date, p_banklistid, p_branchlistid, _
		[error], debug, Nothing)
End Function

''' <summary>
''' Adds a connection string name. An empty name still selects the default database once the call
''' reaches the full overload.
''' </summary>
Public Shared Function Pr_x_r_GetExportedTransactionRegister( _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByVal p_banklistid As Nullable(Of  Int32) , _
		ByVal p_branchlistid As Nullable(Of  Int32) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		Optional ByVal connectionStringName As String = Nothing _
) As DataSet
	Return Pr_x_r_GetExportedTransactionRegister(Nothing, return_value, p_date, p_banklistid, p_branchlistid, _
		[error], debug, connectionStringName)
End Function

''' <summary>
''' Runs the exported transaction register inside the caller's transaction. Leaving the connection
''' string as Nothing means the default database is used.
''' </summary>
Public Shared Function Pr_x_r_GetExportedTransactionRegister( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of  Int32) , _
		ByVal p_date As Nullable(Of DateTime) , _
		ByVal p_banklistid As Nullable(Of  Int32) , _
		ByVal p_branchlistid As Nullable(Of  Int32) , _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
	Return Pr_x_r_GetExportedTransactionRegister(transaction, return_value, p_date, p_banklistid, p_branchlistid, _
		[error], debug, Nothing)
End Function

#End Region

End Class
