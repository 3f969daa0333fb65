' Wraps several SQL Server stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. Each procedure has a family of overloads: the shorter ones fill in
' Nothing for the transaction and/or the connection-string name and forward to the longest
' overload, which does the real work. That worker resolves a Database through the Enterprise
' Library data block, builds a stored-procedure command, and maps each nullable argument to a
' typed parameter or to DBNull. It then runs the command on its own connection or inside the
' caller's transaction, and copies the return status and any output strings back into the caller's
' ByRef variables. The connection-string name and the command timeout come from ConfigManager
' unless a name is passed in.
#Region " Option Statements "

Option Strict On
Option Explicit On

#End Region

#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient


#End Region

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Overload for callers that have a transaction but no explicit connection-string name. It
	''' passes Nothing as the name, so the worker below falls back to the configured default. The
	''' other procedures in this file also have overloads without a transaction argument; this one
	''' does not, so non-transactional callers pass Nothing for transaction themselves.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValueWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		' The ByRef arguments are passed straight through, so the values the worker writes into
		' return_value, return_query and [error] reach this caller's own variables.
		Dim dataSetResult As DataSet = pr_rp_ReportItemsValueWithReportdate(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
		Return dataSetResult

	End Function

	''' <summary>
	''' Does the actual call for pr_rp_ReportItemsValueWithReportdate: resolves the database, builds
	''' the command, adds the parameters by name, executes it, reads back the outputs and returns a
	''' DataSet holding one table per result set the procedure selects.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValueWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim database As Database
		' A null or empty name selects ConfigManager.ConnectionStringName, so Nothing and "" both
		' mean the application's default database. Any other value must name a configured
		' connection string, or CreateDatabase throws before any command is built.
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command is a stored-procedure command, so the name is sent as-is and every argument
		' travels as a bound parameter rather than as part of SQL text.
		Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_rp_ReportItemsValueWithReportdate")

		' With ReturnValue direction, the value passed in is not sent to the server. The slot
		' exists so that the procedure's RETURN status can be read back after execution.
		database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		' Each nullable input is sent as its value when present and as DBNull.Value otherwise, so
		' the procedure sees SQL NULL. If the parameter Value were Nothing, ADO.NET would treat
		' the parameter as not supplied, and the procedure would use its default or fail.
		If mainreportid.HasValue Then
			database.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, mainreportid)
		Else
			database.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If dateupto.HasValue Then
			database.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dateupto)
		Else
			database.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If orgelementid.HasValue Then
			database.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, orgelementid)
		Else
			database.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_showrecord.HasValue Then
			database.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_showrecord)
		Else
			database.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Return_Query and error are InputOutput parameters: the caller's current strings go in,
		' and whatever the procedure leaves in them comes back after execution.
		database.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		' Output string parameters need an explicit Size to reserve a buffer. Text beyond 4000
		' characters is truncated, so a 4500-character query string would come back as its first
		' 4000 characters.
		dbCommand.Parameters("@Return_Query").Size = 4000
		database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The timeout, in seconds, is read from configuration on every call and replaces the
			' provider's default for this command only.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSetResult As DataSet

			' Without a transaction, the Database object opens and uses its own connection. With
			' one, the command runs on the transaction's connection, so its work commits or rolls
			' back together with the caller's other statements.
			If transaction Is Nothing Then
				dataSetResult = database.ExecuteDataSet(dbCommand)
			Else
				dataSetResult = database.ExecuteDataSet(dbCommand, transaction)
			End If

			' Output and return values are read only after ExecuteDataSet has finished, because
			' they are filled once the results have been consumed. A DBNull leaves the caller's
			' variable untouched: if the caller passed Nothing in [error] and the procedure left
			' @error NULL, [error] is still Nothing afterwards.
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@Return_Query")) Then return_query = CType(database.GetParameterValue(dbCommand, "@Return_Query"), System.String)
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then [error] = CType(database.GetParameterValue(dbCommand, "@error"), System.String)


			' The ByRef outputs are already assigned by this point, and the Finally block still
			' runs after this Return.
			Return dataSetResult

		Catch ex As Exception
			' Any failure from building or running the command reaches the caller. The Finally
			' block still runs first, and the ByRef outputs keep their pre-call values because
			' they are assigned only after a successful execution.
			Throw ex
		Finally
			' Only a connection this method obtained for itself is closed. The connection under a
			' caller-supplied transaction is left open, because the caller still owns it and must
			' commit or roll back.
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Shortest overload: both the transaction and the connection-string name are passed as
	''' Nothing, so the call runs on its own connection to the default database.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodic(ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_rp_ReportItemsValuesPeriodic(Nothing, return_value, mainreportid, dateupto, periodictype, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
		Return dataSetResult

	End Function

	''' <summary>
	''' Uses the caller's connection-string name without a transaction.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodic(ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim dataSetResult As DataSet = pr_rp_ReportItemsValuesPeriodic(Nothing, return_value, mainreportid, dateupto, periodictype, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
		Return dataSetResult

	End Function

	''' <summary>
	''' Uses the caller's transaction with the default connection-string name.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodic(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_rp_ReportItemsValuesPeriodic(transaction, return_value, mainreportid, dateupto, periodictype, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
		Return dataSetResult

	End Function

	Public Shared Function pr_rp_ReportItemsValuesPeriodic(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_rp_ReportItemsValuesPeriodic")

		database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		If mainreportid.HasValue Then
			database.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, mainreportid)
		Else
			database.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If dateupto.HasValue Then
			database.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dateupto)
		Else
			database.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' A string is sent as DBNull only when it is Nothing; an empty string is sent as an empty
		' varchar value, not as NULL.
		If Not periodictype Is Nothing Then
			database.AddParameter(dbCommand, "@PeriodicType", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, periodictype)
		Else
			database.AddParameter(dbCommand, "@PeriodicType", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Size 5 caps the value that is sent, so a longer periodictype is cut to its first five
		' characters by the provider. For example, "Monthly" would reach the procedure as "Month".
		dbCommand.Parameters("@PeriodicType").Size = 5
		If orgelementid.HasValue Then
			database.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, orgelementid)
		Else
			database.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_showrecord.HasValue Then
			database.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_showrecord)
		Else
			database.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		database.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		dbCommand.Parameters("@Return_Query").Size = 4000
		database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSetResult As DataSet

			If transaction Is Nothing Then
				dataSetResult = database.ExecuteDataSet(dbCommand)
			Else
				dataSetResult = database.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@Return_Query")) Then return_query = CType(database.GetParameterValue(dbCommand, "@Return_Query"), System.String)
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then [error] = CType(database.GetParameterValue(dbCommand, "@error"), System.String)


			Return dataSetResult

		Catch ex As Exception
			' As in the other workers, failures propagate after the Finally block has handled the
			' connection, and the ByRef outputs stay unchanged.
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' The pr_rp_ReportItemsValuesPeriodicLRCoop overloads follow the same pattern. This one passes
	''' Nothing for both the transaction and the connection-string name.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodicLRCoop(ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_rp_ReportItemsValuesPeriodicLRCoop(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
		Return dataSetResult

	End Function

	''' <summary>
	''' Uses the caller's connection-string name without a transaction.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodicLRCoop(ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim dataSetResult As DataSet = pr_rp_ReportItemsValuesPeriodicLRCoop(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
		Return dataSetResult

	End Function

	''' <summary>
	''' Uses the caller's transaction with the default connection-string name.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodicLRCoop(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_rp_ReportItemsValuesPeriodicLRCoop(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
		Return dataSetResult

	End Function

	''' <summary>
	''' The parameter list matches the report-date procedure exactly and only the procedure name
	''' differs. Because each worker builds its own list, a change to one procedure's parameters has
	''' to be made in its own worker.
	''' </summary>
	Public Shared Function pr_rp_ReportItemsValuesPeriodicLRCoop(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal mainreportid As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command text must match the procedure name on the server, since a stored-procedure
		' command has no other SQL.
		Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_rp_ReportItemsValuesPeriodicLRCoop")

		database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		If mainreportid.HasValue Then
			database.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, mainreportid)
		Else
			database.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If dateupto.HasValue Then
			database.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dateupto)
		Else
			database.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If orgelementid.HasValue Then
			database.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, orgelementid)
		Else
			database.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_showrecord.HasValue Then
			database.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_showrecord)
		Else
			database.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		database.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		dbCommand.Parameters("@Return_Query").Size = 4000
		database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSetResult As DataSet

			If transaction Is Nothing Then
				dataSetResult = database.ExecuteDataSet(dbCommand)
			Else
				dataSetResult = database.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@Return_Query")) Then return_query = CType(database.GetParameterValue(dbCommand, "@Return_Query"), System.String)
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then [error] = CType(database.GetParameterValue(dbCommand, "@error"), System.String)


			Return dataSetResult

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' The pr_rp_UserAuthorization overloads: this one passes Nothing for both the transaction and
	''' the connection-string name.
	''' </summary>
	Public Shared Function pr_rp_UserAuthorization(ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_rp_UserAuthorization(Nothing, return_value, loginid, userpassword, [error], debug, Nothing)
		Return dataSetResult

	End Function

	''' <summary>
	''' Uses the caller's connection-string name without a transaction.
	''' </summary>
	Public Shared Function pr_rp_UserAuthorization(ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim dataSetResult As DataSet = pr_rp_UserAuthorization(Nothing, return_value, loginid, userpassword, [error], debug, connectionStringName)
		Return dataSetResult

	End Function

	''' <summary>
	''' Uses the caller's transaction with the default connection-string name.
	''' </summary>
	Public Shared Function pr_rp_UserAuthorization(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_rp_UserAuthorization(transaction, return_value, loginid, userpassword, [error], debug, Nothing)
		Return dataSetResult

	End Function

	Public Shared Function pr_rp_UserAuthorization(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_rp_UserAuthorization")

		database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		' Nothing becomes DBNull; an empty string is sent as an empty value, so the procedure can
		' tell the two cases apart.
		If Not loginid Is Nothing Then
			database.AddParameter(dbCommand, "@loginId", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, loginid)
		Else
			database.AddParameter(dbCommand, "@loginId", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Size 20 truncates longer values before they are sent. For example, a 25-character login
		' id reaches the procedure as its first 20 characters; the password below is capped the
		' same way.
		dbCommand.Parameters("@loginId").Size = 20
		If Not userpassword Is Nothing Then
			database.AddParameter(dbCommand, "@userPassword", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, userpassword)
		Else
			database.AddParameter(dbCommand, "@userPassword", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		dbCommand.Parameters("@userPassword").Size = 20
		' Here @debug is spelled in lower case, unlike @Debug in the report procedures. Each name
		' has to match the procedure's own declared parameter because binding is by name.
		database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSetResult As DataSet

			If transaction Is Nothing Then
				dataSetResult = database.ExecuteDataSet(dbCommand)
			Else
				dataSetResult = database.ExecuteDataSet(dbCommand, transaction)
			End If

			' With no query output, the caller learns the outcome only from return_value, [error]
			' and the rows in the returned DataSet.
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then [error] = CType(database.GetParameterValue(dbCommand, "@error"), System.String)


			Return dataSetResult

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' The pr_s_GetAllowanceDeductionStepAndBranchWise overloads take a single p_source string plus
	''' the usual return value, error and debug arguments. This one forwards with Nothing for both
	''' the transaction and the connection-string name.
	''' </summary>
	Public Shared Function pr_s_GetAllowanceDeductionStepAndBranchWise(ByRef return_value As Nullable(Of Integer), ByVal p_source As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_s_GetAllowanceDeductionStepAndBranchWise(Nothing, return_value, p_source, [error], debug, Nothing)
		Return dataSetResult

	End Function

	''' <summary>
	''' Forwards the caller's connection-string name with Nothing as the transaction.
	''' </summary>
	Public Shared Function pr_s_GetAllowanceDeductionStepAndBranchWise(ByRef return_value As Nullable(Of Integer), ByVal p_source As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim dataSetResult As DataSet = pr_s_GetAllowanceDeductionStepAndBranchWise(Nothing, return_value, p_source, [error], debug, connectionStringName)
		Return dataSetResult

	End Function

	''' <summary>
	''' Forwards the caller's transaction with Nothing as the connection-string name, so the ByRef
	''' return_value and [error] receive whatever that overload writes back.
	''' </summary>
	Public Shared Function pr_s_GetAllowanceDeductionStepAndBranchWise(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_source As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Dim dataSetResult As DataSet = pr_s_GetAllowanceDeductionStepAndBranchWise(transaction, return_value, p_source, [error], debug, Nothing)
		Return dataSetResult

	End Function

End Class
