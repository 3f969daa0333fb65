' Runs named database stored procedures through shared functions that return DataSets. For each
' procedure, thin overloads fill in a missing transaction or connection string name with Nothing
' and forward to the fullest overload. That overload resolves a Database through DatabaseFactory
' and builds a stored-procedure command whose parameter names match the procedure. It runs the
' command with ExecuteDataSet and copies the return value, and any @error output, back into the
' caller's ByRef arguments. ConfigManager supplies the fallback connection string name and the
' command timeout. When a transaction is passed, the command joins it and the connection is left
' for the transaction owner; otherwise any connection still open is closed in the Finally block.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_b_getNoOfColumnsTempletReport"

	''' <summary>
	''' Runs outside any transaction: it passes Nothing as the transaction, so the full overload
	''' executes on its own connection and closes that connection afterwards.
	''' </summary>
	Public Shared Function pr_b_getNoOfColumnsTempletReport( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getNoOfColumnsTempletReport(Nothing, return_value, p_templetreportid, [error], debug, connectionStringName)

	End Function


	''' <summary>
	''' Runs inside the caller's transaction. The connection string name is passed as Nothing, so
	''' the full overload still builds its Database from ConfigManager.ConnectionStringName, while
	''' execution itself goes through the transaction's connection.
	''' </summary>
	Public Shared Function pr_b_getNoOfColumnsTempletReport( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getNoOfColumnsTempletReport(transaction, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full implementation for this procedure. The return_value and [error] arguments are ByRef so
	''' that their output values reach the caller next to the returned DataSet. They are overwritten
	''' only when the procedure returns a non-NULL value for them.
	''' </summary>
	Public Shared Function pr_b_getNoOfColumnsTempletReport( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database
		' Nothing and "" are treated alike. Either one falls back to the configured default name,
		' while any other string is passed straight to DatabaseFactory as a configuration key.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name and the parameter names added below must match the database objects
		' exactly, because the command is bound by name when it runs.
		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_b_getNoOfColumnsTempletReport")
		' With ReturnValue direction, the value passed in here is not sent to the server. The
		' parameter only gives the procedure's RETURN status a slot that can be read after
		' execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL
		' rather than a missing parameter. For example, Nothing sends NULL and 7 sends 7.
		If p_templetreportid.HasValue Then
			db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
		Else
			db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' InputOutput direction sends the caller's current [error] text into the procedure and
		' lets the procedure replace it. The text travels as a non-Unicode string because the type
		' is AnsiString.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An output string parameter needs an explicit size so the provider can reserve room for
		' the returned text. Anything the procedure writes beyond 4000 characters is cut off.
		dbCommand.Parameters("@error").Size = 4000

		' The debug flag follows the same rule as the id: an unset Nullable becomes SQL NULL, and
		' the procedure decides what NULL means.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout is set before execution so that every call made through this class uses
			' the same configured limit.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' Without a transaction, ExecuteDataSet manages its own connection. With a
			' transaction, the command runs on that transaction's connection, so its work commits
			' or rolls back together with the caller's other statements.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If


			' Output parameters can be read only after the result has been fully loaded into the
			' DataSet, which is why this step follows ExecuteDataSet. A NULL here leaves
			' return_value as the caller set it, so a caller that passed Nothing still sees
			' Nothing.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				' A procedure that ends with RETURN 0 leaves 0 in the parameter, so return_value
				' becomes 0 here.
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			' If the procedure leaves @error NULL, the caller's original text stays in [error]
			' unchanged.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSet


		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed. A transaction's
			' connection belongs to its owner, and closing it here would end that transaction
			' before the caller commits.
			If transaction Is Nothing Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try


	End Function

#End Region

#Region "pr_b_getSBQAgentDataForExportAgentCode"

	''' <summary>
	''' This procedure takes no input parameters. The overloads differ only in whether a
	''' transaction, a connection string name, both or neither are given, and each missing one is
	''' sent as Nothing.
	''' </summary>
	Public Shared Function pr_b_getSBQAgentDataForExportAgentCode( _
		ByRef return_value As Nullable(Of Int32) _
	) As DataSet

		' Both optional arguments are Nothing, so the call uses the configured default database
		' and its own connection.
		Return SqlStoredProcedureExecutor.pr_b_getSBQAgentDataForExportAgentCode(Nothing, return_value, Nothing)

	End Function

	Public Shared Function pr_b_getSBQAgentDataForExportAgentCode( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getSBQAgentDataForExportAgentCode(Nothing, return_value, connectionStringName)

	End Function


	Public Shared Function pr_b_getSBQAgentDataForExportAgentCode( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getSBQAgentDataForExportAgentCode(transaction, return_value, Nothing)

	End Function

	Public Shared Function pr_b_getSBQAgentDataForExportAgentCode( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database
		' An empty or Nothing name selects ConfigManager.ConnectionStringName, just as in the
		' other procedures.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_b_getSBQAgentDataForExportAgentCode")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If


			' A NULL return status leaves the caller's return_value untouched.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If


			Return dataSet


		Catch ex As Exception
			Throw ex
		Finally
			' The Finally block runs after the Return above as well as after an exception, so a
			' connection opened without a transaction is closed on both paths.
			If transaction Is Nothing Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try


	End Function

#End Region

#Region "pr_b_getTempletReportColumnDetails"

	''' <summary>
	''' Offers every combination of an optional transaction and an optional connection string name
	''' for this procedure, and each one ends in the six-argument overload below.
	''' </summary>
	Public Shared Function pr_b_getTempletReportColumnDetails( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportColumnDetails(Nothing, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

	Public Shared Function pr_b_getTempletReportColumnDetails( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportColumnDetails(Nothing, return_value, p_templetreportid, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_b_getTempletReportColumnDetails( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportColumnDetails(transaction, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

	Public Shared Function pr_b_getTempletReportColumnDetails( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_b_getTempletReportColumnDetails")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' With an unset id, NULL is sent to the procedure; what rows come back in that case is up
		' to the procedure.
		If p_templetreportid.HasValue Then
			db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
		Else
			db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's [error] value is the input half of this InputOutput parameter, so text left
		' over from an earlier call is sent along unless the caller clears it.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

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


			' The status is read back only after ExecuteDataSet has finished, because output
			' values are not available before then.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSet


		Catch ex As Exception
			Throw ex
		Finally
			' When a transaction is supplied, its owner must commit or roll it back, and its
			' connection stays open.
			If transaction Is Nothing Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try


	End Function

#End Region

#Region "pr_b_getTempletReportColumns"

	''' <summary>
	''' Column lookup by template report id. It follows the same overload pattern, with Nothing
	''' standing in for each argument left out.
	''' </summary>
	Public Shared Function pr_b_getTempletReportColumns( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportColumns(Nothing, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

	Public Shared Function pr_b_getTempletReportColumns( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportColumns(Nothing, return_value, p_templetreportid, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_b_getTempletReportColumns( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportColumns(transaction, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Identical in structure to the column-details implementation. Only the procedure name passed
	''' to GetStoredProcCommand differs.
	''' </summary>
	Public Shared Function pr_b_getTempletReportColumns( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_b_getTempletReportColumns")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_templetreportid.HasValue Then
			db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
		Else
			db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' A 4000-character buffer is reserved below for whatever message the procedure writes into
		' @error.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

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


			' The DBNull check comes first because casting DBNull.Value to Nullable(Of Int32)
			' would fail instead of yielding Nothing.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSet


		Catch ex As Exception
			Throw ex
		Finally
			' Closing happens only when a connection is attached and still open, so a command
			' whose connection was already closed is left alone.
			If transaction Is Nothing Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try


	End Function

#End Region

#Region "pr_b_getTempletReportFormulaId"

	''' <summary>
	''' Looks up a formula by column id and row id together. Both ids are optional, and each one
	''' that is Nothing is sent to the procedure as NULL.
	''' </summary>
	Public Shared Function pr_b_getTempletReportFormulaId( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportcolumnsid As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportFormulaId(Nothing, return_value, p_templetreportcolumnsid, p_templetreportrowid, [error], debug, Nothing)

	End Function

	Public Shared Function pr_b_getTempletReportFormulaId( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportcolumnsid As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportFormulaId(Nothing, return_value, p_templetreportcolumnsid, p_templetreportrowid, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_b_getTempletReportFormulaId( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportcolumnsid As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportFormulaId(transaction, return_value, p_templetreportcolumnsid, p_templetreportrowid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full implementation with two independent id inputs. Either id, both of them, or neither may
	''' reach the procedure as NULL.
	''' </summary>
	Public Shared Function pr_b_getTempletReportFormulaId( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportcolumnsid As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_b_getTempletReportFormulaId")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' The column id and the row id are checked separately. For example, a column id of 3 with
		' a Nothing row id sends 3 and NULL.
		If p_templetreportcolumnsid.HasValue Then
			db.AddParameter(dbCommand, "@p_templetReportColumnsId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportcolumnsid)
		Else
			db.AddParameter(dbCommand, "@p_templetReportColumnsId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_templetreportrowid.HasValue Then
			db.AddParameter(dbCommand, "@p_templetReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportrowid)
		Else
			db.AddParameter(dbCommand, "@p_templetReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Like the single-id procedures, @error is InputOutput with a 4000-character limit.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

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


			' return_value and [error] are written back independently, so one may be updated while
			' the other keeps the caller's value.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSet


		Catch ex As Exception
			Throw ex
		Finally
			' The connection is kept open inside a transaction and closed otherwise.
			If transaction Is Nothing Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try


	End Function

#End Region

#Region "pr_b_getTempletReportFormulae"

	''' <summary>
	''' Formula lookup keyed by row id only; the overloads forward exactly as the others do.
	''' </summary>
	Public Shared Function pr_b_getTempletReportFormulae( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportFormulae(Nothing, return_value, p_templetreportrowid, [error], debug, Nothing)

	End Function

	Public Shared Function pr_b_getTempletReportFormulae( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportFormulae(Nothing, return_value, p_templetreportrowid, [error], debug, connectionStringName)

	End Function


	Public Shared Function pr_b_getTempletReportFormulae( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportFormulae(transaction, return_value, p_templetreportrowid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' Full implementation keyed by a single row id, following the same parameter order as the
	''' other template-report procedures.
	''' </summary>
	Public Shared Function pr_b_getTempletReportFormulae( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportrowid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_b_getTempletReportFormulae")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' An unset row id is sent as NULL rather than left out, so the procedure always receives
		' all of its declared parameters.
		If p_templetreportrowid.HasValue Then
			db.AddParameter(dbCommand, "@p_templetReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportrowid)
		Else
			db.AddParameter(dbCommand, "@p_templetReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If transaction Is Nothing Then
				' Without a transaction, ExecuteDataSet opens and releases its own connection.
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If


			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			' If the procedure sets @error, that text replaces the caller's [error] value once the
			' call returns.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSet


		Catch ex As Exception
			Throw ex
		Finally
			' The Finally block applies the same close rule whether the result was returned or an
			' exception was rethrown.
			If transaction Is Nothing Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try


	End Function

#End Region

#Region "pr_b_getTempletReportHeaders"

	''' <summary>
	''' Header lookup by template report id. This overload runs without a transaction and on the
	''' default connection, because it passes Nothing for both of them.
	''' </summary>
	Public Shared Function pr_b_getTempletReportHeaders( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportHeaders(Nothing, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

	Public Shared Function pr_b_getTempletReportHeaders( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportHeaders(Nothing, return_value, p_templetreportid, [error], debug, connectionStringName)

	End Function


	''' <summary>
	''' Passes the caller's transaction and Nothing for the connection string name, so the database
	''' is resolved from the configured default name.
	''' </summary>
	Public Shared Function pr_b_getTempletReportHeaders( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_templetreportid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Return SqlStoredProcedureExecutor.pr_b_getTempletReportHeaders(transaction, return_value, p_templetreportid, [error], debug, Nothing)

	End Function

#End Region

End Class
