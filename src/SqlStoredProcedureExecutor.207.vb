' Runs SQL Server stored procedures that return report and statement data as DataSets, with one
' group of methods for each procedure. In each group the short overloads pass Nothing for the
' transaction, the connection string name, or both, and forward to a full overload. The full
' overload picks the database, builds the command and runs it. It then copies the procedure's
' return code and @error text back into the caller's ByRef arguments. A nullable input with no
' value is sent as SQL NULL, and the connection is closed only when no transaction was supplied.
' Option Strict Off lets the Object values read from output parameters be assigned directly to the
' Nullable and String ByRef arguments.
Option Strict Off
Imports System
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
	
	''' <summary>
	''' Full form for pr_st_ReportItemsValueWithReportdate. return_value and [error] are ByRef so
	''' that the procedure's return code and error text reach the caller once the call has finished.
	''' </summary>
	Public Shared Function pr_st_ReportItemsValueWithReportdate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		
		Dim db As Database
		' A null name and an empty name both select ConfigManager.ConnectionStringName, so passing
		' an empty name works the same as leaving it out.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		' The command type is stored procedure, so parameters are matched to the procedure by name
		' rather than spliced into SQL text.
		Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_st_ReportItemsValueWithReportdate")
		' The value given to a ReturnValue parameter is never sent to the procedure. This slot
		' only receives the integer the procedure returns, which is read back after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A nullable input with no value is sent as DBNull.Value, so the procedure sees SQL NULL.
		' For example, mainreportid = Nothing sends NULL, while mainreportid = 42 sends 42.
		If (mainreportid Is Nothing) Then
			db.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, mainreportid)
		End If
		If (dateupto Is Nothing) Then
			db.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
		End If
		If (orgelementid Is Nothing) Then
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		End If
		If (p_showrecord Is Nothing) Then
			db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
		End If
		' @error is InputOutput: the caller's current text goes in and whatever the procedure
		' writes comes back out through the same parameter.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' ADO.NET needs an explicit Size on a variable-length output parameter to hold the
		' returned text. Here the text that can come back is capped at 4000 characters.
		command.Parameters("@error").Size = 4000
		If (debug Is Nothing) Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
		Try
			' CommandTimeout is in seconds and comes from configuration. It is set before the
			' branch so that both execution paths honour it.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, the library supplies the connection itself. With one, the
			' command runs on the transaction's connection and joins the caller's unit of work.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If
			' Output values are read only after ExecuteDataSet returns. Each ByRef argument is
			' overwritten only when the procedure produced a non-NULL value, so if @error comes
			' back NULL the caller's earlier [error] text is kept.
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = false) Then
				' The Object result converts implicitly to Nullable(Of Int32) under Option Strict
				' Off; a procedure that returns 0 sets return_value to 0.
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@error")) = false) Then
				' The text that comes back is at most the 4000 characters allowed by the Size set
				' above.
				[error] = db.GetParameterValue(command, "@error")
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Closes the connection only when no transaction was given and the command still holds
			' an open one. A transaction's connection stays open because the caller still has to
			' commit or roll back on it.
			If ((transaction Is Nothing)  _
						AndAlso ((Not (command.Connection) Is Nothing)  _
						AndAlso (command.Connection.State = ConnectionState.Open))) Then
				command.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Shortest form of pr_st_Statement2: no transaction and the configured default connection
	''' string. Outputs come back through the ByRef arguments passed on to the full overload.
	''' </summary>
	Public Shared Function pr_st_Statement2(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement2(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Runs outside any transaction against the named connection string, or against the configured
	''' default when the name is null or empty.
	''' </summary>
	Public Shared Function pr_st_Statement2(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_st_Statement2(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Runs inside the caller's transaction on the default connection string. The caller owns that
	''' transaction and its connection.
	''' </summary>
	Public Shared Function pr_st_Statement2(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement2(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full pr_st_Statement2 overload that the three shorter forms forward to. It sends the same
	''' inputs as pr_st_ReportItemsValueWithReportdate (report id, cut-off date, org element,
	''' show-record flag, debug) but calls a different procedure.
	''' </summary>
	Public Shared Function pr_st_Statement2(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_st_Statement2")
		' The return slot is registered under @RETURN_VALUE, and the read-back below looks it up
		' by that exact name.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' As in the other procedures, a missing value becomes DBNull.Value; a present value is
		' passed as the boxed Nullable.
		If (mainreportid Is Nothing) Then
			db.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, mainreportid)
		End If
		If (dateupto Is Nothing) Then
			db.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
		End If
		If (orgelementid Is Nothing) Then
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		End If
		If (p_showrecord Is Nothing) Then
			db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
		End If
		' The caller's [error] goes in and the procedure's text comes out. The Size on the next
		' line is needed for that output to be returned.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If (debug Is Nothing) Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
		Try
			' The timeout is set inside the Try, so a bad configuration value raises an error that
			' goes through the same Finally cleanup.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' A Nothing transaction means a standalone call; otherwise the procedure's work
			' commits or rolls back with the caller's transaction.
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If
			' Non-NULL outputs replace the caller's values, and NULL outputs leave them unchanged.
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = false) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@error")) = false) Then
				[error] = db.GetParameterValue(command, "@error")
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Leaves a transaction's connection open; otherwise closes the command's connection if
			' it is still open.
			If ((transaction Is Nothing)  _
						AndAlso ((Not (command.Connection) Is Nothing)  _
						AndAlso (command.Connection.State = ConnectionState.Open))) Then
				command.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Shortest pr_st_Statement2Memo form: default connection string and no transaction.
	''' </summary>
	Public Shared Function pr_st_Statement2Memo(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement2Memo(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Uses the named connection string, falling back to the configured default when the name is
	''' null or empty, with no transaction.
	''' </summary>
	Public Shared Function pr_st_Statement2Memo(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_st_Statement2Memo(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Joins the caller's transaction and uses the default connection string.
	''' </summary>
	Public Shared Function pr_st_Statement2Memo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement2Memo(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full pr_st_Statement2Memo overload. Connection choice, null handling, output read-back and
	''' connection closing follow the same steps as pr_st_Statement2.
	''' </summary>
	Public Shared Function pr_st_Statement2Memo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of System.DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		' Only the procedure name differs from pr_st_Statement2; the parameter names, types and
		' order are the same.
		Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_st_Statement2Memo")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (mainreportid Is Nothing) Then
			db.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, mainreportid)
		End If
		If (dateupto Is Nothing) Then
			db.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
		End If
		If (orgelementid Is Nothing) Then
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		End If
		If (p_showrecord Is Nothing) Then
			db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
		End If
		' The same InputOutput @error pattern applies, with the 4000-character Size set on the
		' next line.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If (debug Is Nothing) Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If
			' The return code and error text are copied back only when the procedure sets them to
			' something other than NULL.
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = false) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@error")) = false) Then
				[error] = db.GetParameterValue(command, "@error")
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only for calls made without a transaction.
			If ((transaction Is Nothing)  _
						AndAlso ((Not (command.Connection) Is Nothing)  _
						AndAlso (command.Connection.State = ConnectionState.Open))) Then
				command.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' pr_st_Statement3 takes a report id, cut-off date and org element but no show-record flag.
	''' This form uses no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_st_Statement3(ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement3(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Uses the named connection string, or the default when the name is null or empty, with no
	''' transaction.
	''' </summary>
	Public Shared Function pr_st_Statement3(ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_st_Statement3(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Runs within the caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_st_Statement3(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement3(transaction, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full pr_st_Statement3 overload. It has the same build, execute and read-back sequence as the
	''' Statement2 group, with a shorter parameter list.
	''' </summary>
	Public Shared Function pr_st_Statement3(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_st_Statement3")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The input names here carry a p_ prefix (@p_ReportId, @p_DateUpto, @p_OrgElementId). They
		' must match this procedure's declared names rather than the ones used by the Statement2
		' group.
		If (p_reportid Is Nothing) Then
			db.AddParameter(command, "@p_ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reportid)
		End If
		If (p_dateupto Is Nothing) Then
			db.AddParameter(command, "@p_DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
		End If
		If (p_orgelementid Is Nothing) Then
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		End If
		' The caller's [error] is sent in, and the procedure's text replaces it after the call
		' only when the value returned is not NULL.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		' This procedure's debug flag is added as @debug in lower case, unlike the @Debug used by
		' the other procedures in this file.
		If (debug Is Nothing) Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If
			' The read-back looks up @RETURN_VALUE and @error by the names registered above;
			' renaming either here means changing both places.
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = false) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@error")) = false) Then
				[error] = db.GetParameterValue(command, "@error")
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Skipped when a transaction was passed, so the caller's connection stays usable.
			If ((transaction Is Nothing)  _
						AndAlso ((Not (command.Connection) Is Nothing)  _
						AndAlso (command.Connection.State = ConnectionState.Open))) Then
				command.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' pr_st_Statement4 takes the same inputs as pr_st_Statement3. This form has no transaction and
	''' uses the default connection string.
	''' </summary>
	Public Shared Function pr_st_Statement4(ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement4(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Uses the named connection string, or the default when the name is null or empty, without a
	''' transaction.
	''' </summary>
	Public Shared Function pr_st_Statement4(ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_st_Statement4(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Runs within the caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_st_Statement4(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement4(transaction, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_st_Statement4(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		' Only the procedure name separates this command from pr_st_Statement3's.
		Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_st_Statement4")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (p_reportid Is Nothing) Then
			db.AddParameter(command, "@p_ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reportid)
		End If
		If (p_dateupto Is Nothing) Then
			db.AddParameter(command, "@p_DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
		End If
		If (p_orgelementid Is Nothing) Then
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		End If
		' @error works as in the other procedures: InputOutput, 4000 characters, and copied back
		' only when it is not NULL.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If (debug Is Nothing) Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If (transaction Is Nothing) Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If
			' The return code reaches the caller through the ByRef argument, which the shorter
			' overloads also pass through.
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = false) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If (System.Convert.IsDBNull(db.GetParameterValue(command, "@error")) = false) Then
				[error] = db.GetParameterValue(command, "@error")
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method ran without a caller's transaction.
			If ((transaction Is Nothing)  _
						AndAlso ((Not (command.Connection) Is Nothing)  _
						AndAlso (command.Connection.State = ConnectionState.Open))) Then
				command.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' Shortest pr_st_Statement5 form, with the same inputs as pr_st_Statement3 and
	''' pr_st_Statement4. It passes Nothing for both the transaction and the connection string name,
	''' so it runs on its own connection using the configured default.
	''' </summary>
	Public Shared Function pr_st_Statement5(ByRef return_value As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal p_dateupto As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement5(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)
	End Function
End Class
