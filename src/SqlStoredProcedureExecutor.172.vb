' Wraps several stored procedures as shared functions that each return the procedure's result sets
' as a DataSet. Each procedure has a group of overloads: the shorter ones pass Nothing for the
' transaction or the connection string name and forward to the longest overload, which does all
' the work. That overload picks a Database from a named or default connection string and builds a
' command with a return-value slot, nullable inputs mapped to DBNull, an InputOutput error string
' and a debug flag. It then runs the command inside or outside the caller's transaction and copies
' the return value and error text back through ByRef arguments. ConfigManager supplies the default
' connection string name and the command timeout used by every call.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	#Region "Select Methods"

	''' <summary>
	''' Overload for a call without a transaction but with a chosen connection string; return_value
	''' and error are ByRef so the procedure's results reach the caller.
	''' </summary>
	Public Shared Function pr_re_GetProcessType(ByRef return_value As System.Nullable(Of Integer), ByVal codeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' Passing Nothing as the transaction makes the full overload run the command on its own
		' connection and close that connection in its Finally block.
		Return pr_re_GetProcessType(Nothing, return_value, codeid, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' Overload for work inside an existing transaction; the Database object is still built from
	''' the default connection string name, while the command itself runs on the transaction's
	''' connection.
	''' </summary>
	Public Shared Function pr_re_GetProcessType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal codeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		' Nothing for the connection string name makes the full overload fall back to
		' ConfigManager.ConnectionStringName.
		Return pr_re_GetProcessType(transaction, return_value, codeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full overload that every other pr_re_GetProcessType overload forwards to; all parameter
	''' building, execution, output copy-back and connection cleanup happen here.
	''' </summary>
	Public Shared Function pr_re_GetProcessType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal codeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' create the database object
		Dim db As Database
		' IsNullOrEmpty treats Nothing and "" the same, so passing "" selects the configured
		' default connection string exactly as Nothing does.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create the command object
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetProcessType")

		' add parameters to command object
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' A Nullable without a value is sent as DBNull.Value, so the procedure receives SQL NULL
		' for @CodeId instead of the parameter being left out.
		If codeid.HasValue Then
			db.AddParameter(dbCommand, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, codeid)
		Else
			db.AddParameter(dbCommand, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' InputOutput sends the caller's current error text in and lets the procedure write its
		' own text back, which is read after execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' This AddParameter overload takes no size, so the length is set afterwards; 4000 caps how
		' many characters of @error the provider carries each way.
		dbCommand.Parameters("@error").Size = 4000

		' Same null mapping as the inputs: with no value given, @debug is sent as SQL NULL rather
		' than False.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try

			Dim dsReturnValue As DataSet
			' The timeout is read from ConfigManager on every call, so a change there affects all
			' of these procedures alike.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction the Database runs the command on a connection it supplies;
			' with one, the command joins the transaction's connection so it sees that
			' transaction's uncommitted work.
			If transaction Is Nothing Then
				dsReturnValue = db.ExecuteDataSet(dbCommand)
			Else
				dsReturnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Output values exist only after execution, so they are read here; the DBNull check
			' leaves the caller's return_value unchanged when the procedure yields no return
			' value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				' GetParameterValue returns Object; Option Strict Off lets it convert implicitly
				' to Nullable(Of Integer) on assignment.
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' Same pattern for @error: if the procedure leaves it NULL, the caller's original
			' error string is kept as passed in.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If

			' The DataSet holds one DataTable for each result set the procedure returned.
			Return dsReturnValue

		Catch ex As Exception
			' Because the ByRef outputs are assigned only after a successful execution, a failing
			' call leaves return_value and error with the values the caller passed in.
			Throw ex
		Finally
			' Only a connection not owned by a caller's transaction is closed; a transaction's
			' connection must stay open until that transaction is committed or rolled back, and
			' Connection can be Nothing if execution never attached one.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Simplest overload: no transaction and the default connection string; this procedure takes no
	''' filtering input, only the error and debug parameters.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteria(ByRef return_value As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeMatchCriteria(Nothing, return_value, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Overload choosing a connection string by name while still running outside any transaction.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteria(ByRef return_value As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_re_GetProcessTypeMatchCriteria(Nothing, return_value, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' Overload running inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteria(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeMatchCriteria(transaction, return_value, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full overload for pr_re_GetProcessTypeMatchCriteria; it builds the same return-value, error
	''' and debug parameters as the other procedures, without any filter input.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteria(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' create the database object
		Dim db As Database
		' Nothing or "" both fall back to the configured default connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create the command object
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetProcessTypeMatchCriteria")

		' add parameters to command object
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' @error goes in with the caller's text and comes back with the procedure's text after
		' execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The 4000-character cap on @error matches pr_re_GetProcessType.
		dbCommand.Parameters("@error").Size = 4000

		' A missing debug value is sent as SQL NULL, not as False.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try

			Dim dsReturnValue As DataSet
			' Timeout is taken from ConfigManager before execution, the same for every procedure
			' here.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' The transaction decides which connection runs the command; with Nothing, cleanup
			' falls to the Finally block below.
			If transaction Is Nothing Then
				dsReturnValue = db.ExecuteDataSet(dbCommand)
			Else
				dsReturnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' The return value is copied to the ByRef argument only when it is not DBNull.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' A NULL @error keeps whatever error text the caller passed in.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If

			' Each result set of the procedure becomes a DataTable in this DataSet.
			Return dsReturnValue

		Catch ex As Exception
			' Rethrown before any outputs are assigned in the failing case, so the ByRef arguments
			' keep their input values.
			Throw ex
		Finally
			' The caller's transaction keeps its connection open; only a connection used outside a
			' transaction is closed here.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Overload with no transaction and the default connection string; processtypeid may be Nothing
	''' to send SQL NULL.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteriaSQLCondition(ByRef return_value As System.Nullable(Of Integer), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeMatchCriteriaSQLCondition(Nothing, return_value, processtypeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Overload naming the connection string explicitly, still outside any transaction.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteriaSQLCondition(ByRef return_value As System.Nullable(Of Integer), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' Forwards with Nothing as the transaction so the full overload manages and closes its own
		' connection.
		Return pr_re_GetProcessTypeMatchCriteriaSQLCondition(Nothing, return_value, processtypeid, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' Overload for use inside an existing transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteriaSQLCondition(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeMatchCriteriaSQLCondition(transaction, return_value, processtypeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full overload for pr_re_GetProcessTypeMatchCriteriaSQLCondition; all other overloads of this
	''' name forward here.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeMatchCriteriaSQLCondition(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' create the database object
		Dim db As Database
		' Nothing or "" selects ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create the command object
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetProcessTypeMatchCriteriaSQLCondition")

		' add parameters to command object
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' processtypeid without a value maps to DBNull.Value, so the procedure receives NULL for
		' @ProcessTypeId.
		If processtypeid.HasValue Then
			db.AddParameter(dbCommand, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, processtypeid)
		Else
			db.AddParameter(dbCommand, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's error text is sent in and replaced by the procedure's text after execution
		' if that is not NULL.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Unlike the 4000 used by pr_re_GetProcessType, @error here holds at most 1000 characters,
		' so longer text coming back is limited to that length.
		dbCommand.Parameters("@error").Size = 1000

		' Debug follows the same rule: no value means SQL NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try

			Dim dsReturnValue As DataSet
			' Timeout comes from ConfigManager, as in every procedure in this class.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' With a transaction the command runs on the transaction's connection; without one,
			' the Database supplies the connection.
			If transaction Is Nothing Then
				dsReturnValue = db.ExecuteDataSet(dbCommand)
			Else
				dsReturnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Return value reaches the caller only when the procedure produced a non-NULL one.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' error is updated only when the procedure leaves a non-NULL @error.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If

			Return dsReturnValue

		Catch ex As Exception
			Throw ex
		Finally
			' Cleanup closes the connection only when no transaction owns it and it is still open.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Overload with no transaction and the default connection string; subcode is a string, so
	''' Nothing rather than HasValue marks a missing value.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeNotIn(ByRef return_value As System.Nullable(Of Integer), ByVal subcode As String, _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeNotIn(Nothing, return_value, subcode, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Overload with a named connection string and no transaction.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeNotIn(ByRef return_value As System.Nullable(Of Integer), ByVal subcode As String, _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_re_GetProcessTypeNotIn(Nothing, return_value, subcode, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' Overload running inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeNotIn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal subcode As String, _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeNotIn(transaction, return_value, subcode, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full overload for pr_re_GetProcessTypeNotIn, the only procedure here taking a string filter.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeNotIn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal subcode As String, _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' create the database object
		Dim db As Database
		' Both Nothing and "" fall back to the default connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create the command object
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetProcessTypeNotIn")

		' add parameters to command object
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Only Nothing becomes DBNull; an empty string is sent as an empty string, not as NULL.
		If subcode IsNot Nothing Then
			db.AddParameter(dbCommand, "@SubCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, subcode)
		Else
			db.AddParameter(dbCommand, "@SubCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Set after both branches so @SubCode gets a size of 10 whether it carries a value or
		' DBNull.
		dbCommand.Parameters("@SubCode").Size = 10

		' Caller's error text goes in; the procedure's text comes back after execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' @error is capped at 4000 characters here, the same as pr_re_GetProcessType and
		' pr_re_GetProcessTypeMatchCriteria.
		dbCommand.Parameters("@error").Size = 4000

		' A debug argument without a value becomes SQL NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try

			Dim dsReturnValue As DataSet
			' Timeout from ConfigManager applies before either execution path.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' The transaction argument alone decides whether the command joins an existing
			' transaction.
			If transaction Is Nothing Then
				dsReturnValue = db.ExecuteDataSet(dbCommand)
			Else
				dsReturnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' ByRef return_value changes only when a non-NULL return value comes back.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' ByRef error changes only when @error comes back non-NULL.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If

			Return dsReturnValue

		Catch ex As Exception
			Throw ex
		Finally
			' The connection stays open when a transaction owns it; otherwise an open connection
			' is closed here.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Overload with no transaction and the default connection string; accountid, fromdate, todate
	''' and processtypeid are each optional and become SQL NULL when Nothing.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeReportData(ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeReportData(Nothing, return_value, accountid, fromdate, todate, processtypeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Overload with a named connection string, outside any transaction.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeReportData(ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_re_GetProcessTypeReportData(Nothing, return_value, accountid, fromdate, todate, processtypeid, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' Overload for use inside an existing transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeReportData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetProcessTypeReportData(transaction, return_value, accountid, fromdate, todate, processtypeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full overload for pr_re_GetProcessTypeReportData; it builds four nullable filters before the
	''' shared error and debug parameters.
	''' </summary>
	Public Shared Function pr_re_GetProcessTypeReportData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' create the database object
		Dim db As Database
		' Nothing or "" picks the configured default connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create the command object
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetProcessTypeReportData")

		' add parameters to command object
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each filter is checked on its own, so any mix can be supplied; for example accountid 5
		' with both dates Nothing sends 5, NULL, NULL.
		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Dates are sent as DbType.DateTime; a Nothing date goes as SQL NULL rather than a default
		' date.
		If fromdate.HasValue Then
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(dbCommand, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' todate follows the same rule as fromdate and is not checked against it here.
		If todate.HasValue Then
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(dbCommand, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' processtypeid Nothing sends NULL for @ProcessTypeId.
		If processtypeid.HasValue Then
			db.AddParameter(dbCommand, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, processtypeid)
		Else
			db.AddParameter(dbCommand, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The error string travels both ways; its returned value is read after execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' @error is capped at 1000 characters for this procedure.
		dbCommand.Parameters("@error").Size = 1000

		' An unset debug flag goes to the procedure as NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try

			Dim dsReturnValue As DataSet
			' Timeout is read from ConfigManager for this call too.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Execution joins the caller's transaction only when one is passed.
			If transaction Is Nothing Then
				dsReturnValue = db.ExecuteDataSet(dbCommand)
			Else
				dsReturnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Return value is copied back only when non-NULL, as in every procedure here.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' Error text is copied back only when the procedure set it to a non-NULL value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If

			Return dsReturnValue

		Catch ex As Exception
			Throw ex
		Finally
			' Close only a connection that no caller's transaction owns and that is still open.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Overload with no transaction and the default connection string; accountid,
	''' reconciliationdate and processtypeid each become SQL NULL when Nothing.
	''' </summary>
	Public Shared Function pr_re_GetReconciledChildData(ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal reconciliationdate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetReconciledChildData(Nothing, return_value, accountid, reconciliationdate, processtypeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Overload with a named connection string, outside any transaction.
	''' </summary>
	Public Shared Function pr_re_GetReconciledChildData(ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal reconciliationdate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_re_GetReconciledChildData(Nothing, return_value, accountid, reconciliationdate, processtypeid, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' Overload for use inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_re_GetReconciledChildData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal reconciliationdate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Return pr_re_GetReconciledChildData(transaction, return_value, accountid, reconciliationdate, processtypeid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full overload for pr_re_GetReconciledChildData; every other overload of this name forwards
	''' here.
	''' </summary>
	Public Shared Function pr_re_GetReconciledChildData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), _
	ByVal reconciliationdate As System.Nullable(Of Date), ByVal processtypeid As System.Nullable(Of Integer), _
	ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' create the database object
		Dim db As Database
		' An empty or Nothing name falls back to ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create the command object
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetReconciledChildData")

		' add parameters to command object
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' accountid without a value sends NULL for @AccountId.
		If accountid.HasValue Then
			db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' A single date is sent as DbType.DateTime, or as SQL NULL when the Nullable has no value.
		If reconciliationdate.HasValue Then
			db.AddParameter(dbCommand, "@ReconciliationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, reconciliationdate)
		Else
			db.AddParameter(dbCommand, "@ReconciliationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' processtypeid without a value sends NULL for @ProcessTypeId.
		If processtypeid.HasValue Then
			db.AddParameter(dbCommand, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, processtypeid)
		Else
			db.AddParameter(dbCommand, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Caller's error text is sent in; the procedure's text comes back after execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' @error is capped at 1000 characters, as in pr_re_GetProcessTypeReportData.
		dbCommand.Parameters("@error").Size = 1000

		' Missing debug value is passed as SQL NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try

			Dim dsReturnValue As DataSet
			' ConfigManager's timeout applies to this call as to all the others.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' The caller's transaction, when given, supplies the connection the command runs on.
			If transaction Is Nothing Then
				dsReturnValue = db.ExecuteDataSet(dbCommand)
			Else
				dsReturnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' return_value keeps its input value when the procedure returns NULL.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' error keeps its input value when @error comes back NULL.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If

			Return dsReturnValue

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when it is still open and no caller's transaction owns
			' it.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	#End Region

End Class
