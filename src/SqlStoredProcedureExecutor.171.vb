' Runs a family of SQL Server stored procedures that take an account and a date range, plus an
' output-type id for most of them, and returns every result set a procedure produces as a DataSet.
' Each procedure has one full method that does the work: it picks a Database, binds nullable
' inputs as values or DBNull, executes on its own connection or inside the caller's transaction,
' then copies the return code and the @error text back through ByRef arguments. The shorter
' overloads only supply Nothing for the transaction and/or the connection string name and delegate
' to that full method. The connection is closed afterwards only when no transaction was passed,
' because a transaction's connection stays with whoever opened it.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Pass Nothing for transaction to run on a connection the library manages, and Nothing or an
	''' empty string for connectionStringName to use the configured default. return_value and error
	''' are read and written: each comes back changed only when the procedure leaves a non-NULL
	''' value in it.
	''' </summary>
	Public Overloads Shared Function pr_re_GetOutputTypeData(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		' Nothing and "" both fall back to ConfigManager.ConnectionStringName, so an empty name
		' never reaches CreateDatabase.
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The procedure is found by this exact name, so a rename on the server has to be repeated
		' here.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetOutputTypeData")

		' In a ReturnValue slot the incoming return_value is not sent to the server; the
		' procedure's integer RETURN result replaces it once execution finishes.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each nullable input becomes either its value or DBNull.Value, so the parameter is always
		' sent and Nothing means SQL NULL; for example accountid = 42 sends 42, while accountid =
		' Nothing sends NULL.
		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If fromdate.HasValue Then
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' A missing optypeid is sent as NULL like the other inputs; what NULL selects is decided
		' inside the procedure.
		If optypeid.HasValue Then
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, optypeid)
		Else
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error goes both ways: the caller's current string is sent in, and whatever the
		' procedure leaves in it is read back after execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' This AddParameter overload takes no size, so it is set afterwards; SqlClient rejects a
		' variable-length output parameter whose Size is 0, and 4000 caps the returned text at
		' 4000 characters.
		dbCommand.Parameters("@error").Size = 4000

		' A missing debug flag is sent as NULL rather than False, leaving the default to the
		' procedure.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The configured timeout covers the whole execution, including reading all the result
			' sets into the DataSet.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' With a transaction the command runs on that transaction's connection, so it takes
			' part in the caller's uncommitted work; without one the library supplies the
			' connection.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Output and return values are read only after ExecuteDataSet, because SqlClient fills
			' them in once all result sets have been read, which filling the DataSet does. A
			' DBNull result leaves return_value as the caller passed it, for example still
			' Nothing.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
			End If

			' A NULL @error leaves the caller's string as it was instead of setting it to Nothing.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owned it; with a transaction the
			' connection belongs to the caller, who must still commit or roll back on it. The
			' Nothing and state checks skip the close when the command never got a connection or
			' it is already closed.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' These four overloads differ only in which of transaction and connectionStringName they set
	''' to Nothing; every one ends in the full form below. This one runs outside a transaction on
	''' the default connection string.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReport(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeReport(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Runs outside any transaction, on the named connection string, or on the default if the name
	''' is empty.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReport(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_re_GetOutputTypeReport(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Joins the caller's transaction, with the Database built from the default connection string
	''' name.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReport(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeReport(transaction, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_re_GetOutputTypeReport(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Only this procedure name separates the command from the other methods here; the
		' parameter set is the same.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetOutputTypeReport")

		' The placeholder value is replaced by the procedure's RETURN code after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If fromdate.HasValue Then
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' A missing optypeid goes to the server as NULL, as with the account and dates.
		If optypeid.HasValue Then
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, optypeid)
		Else
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's error text is sent in and may come back rewritten; Size is set next because
		' this overload gives none.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' The caller's transaction decides the connection; without one the library opens its
			' own.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Read after the DataSet is filled, since the return value is available only once all
			' results are consumed; DBNull keeps the caller's value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this method owned is closed; a transaction's connection is left
			' open for its owner.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Overloads of pr_re_GetOutputTypeReportData, each delegating to the full form with Nothing
	''' for whatever it omits; this one uses no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReportData(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeReportData(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_re_GetOutputTypeReportData(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_re_GetOutputTypeReportData(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_re_GetOutputTypeReportData(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeReportData(transaction, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Same flow as pr_re_GetOutputTypeReport, but calling pr_re_GetOutputTypeReportData with the
	''' same six parameters plus the return value.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReportData(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String,
	 debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetOutputTypeReportData")

		' The ReturnValue slot ignores the incoming value and is read back after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If fromdate.HasValue Then
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If optypeid.HasValue Then
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, optypeid)
		Else
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Two-way @error; without the Size of 4000 set next, SqlClient would reject the output
		' parameter.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' No transaction means the library provides the connection; a transaction means the
			' command runs on its connection.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Done after execution because output values arrive only after the result sets are
			' read; DBNull leaves the ByRef argument untouched.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' Closing is skipped when a transaction was given, since that connection must stay
			' open until the caller commits or rolls back.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Overloads of pr_re_GetOutputTypeReportDataNew; like the other groups they only default the
	''' transaction and connection string name to Nothing.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReportDataNew(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeReportDataNew(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_re_GetOutputTypeReportDataNew(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?,
	 connectionStringName As String) As DataSet
		Return pr_re_GetOutputTypeReportDataNew(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_re_GetOutputTypeReportDataNew(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeReportDataNew(transaction, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Same flow again, for pr_re_GetOutputTypeReportDataNew, taking the same arguments as
	''' pr_re_GetOutputTypeReportData.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeReportDataNew(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, optypeid As Integer?, ByRef [error] As String,
	 debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The only difference from the method above is this procedure name.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetOutputTypeReportDataNew")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If fromdate.HasValue Then
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If optypeid.HasValue Then
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, optypeid)
		Else
			db.AddParameter(dbCommand, "@OPTypeId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error is sent with the caller's text and read back if the procedure leaves it non-NULL;
		' Size 4000 limits what comes back.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' The transaction, when present, supplies the connection and keeps this call inside
			' the caller's unit of work.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Read after filling the DataSet; a NULL return code keeps the caller's return_value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection opened for this call is closed; with a transaction it stays with
			' the caller.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' The summary overloads take no optypeid, so error and debug move up one position in the
	''' argument list compared with the methods above.
	''' </summary>
	Public Shared Function pr_re_GetOutputTypeSummary(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeSummary(Nothing, return_value, accountid, fromdate, todate, [error], debug, Nothing)
	End Function

	Public Shared Function pr_re_GetOutputTypeSummary(ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_re_GetOutputTypeSummary(Nothing, return_value, accountid, fromdate, todate, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_re_GetOutputTypeSummary(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetOutputTypeSummary(transaction, return_value, accountid, fromdate, todate, [error], debug, Nothing)
	End Function

	Public Shared Function pr_re_GetOutputTypeSummary(transaction As DbTransaction, ByRef return_value As Integer?, accountid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetOutputTypeSummary")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If fromdate.HasValue Then
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		' Two-way @error with a 4000-character cap, as in the other methods.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' The caller's transaction, when present, supplies the connection; otherwise the
			' library opens one.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Return code and @error are copied back only after execution and only when non-NULL.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' As elsewhere, the close is skipped when a transaction was passed in, leaving its
			' connection to the caller.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Fills in Nothing for both the transaction and the connection string name, like the other
	''' short overloads.
	''' </summary>
	Public Shared Function pr_re_GetProcessType(ByRef return_value As Integer?, codeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_re_GetProcessType(Nothing, return_value, codeid, [error], debug, Nothing)
	End Function
End Class
