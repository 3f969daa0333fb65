' Runs named stored procedures through the Enterprise Library Database abstraction and returns
' each procedure's result sets as a DataSet. Every procedure has one full overload that does the
' work. The shorter overloads fill in Nothing for the transaction and/or the connection-string
' name and then call the full one. The full overload picks a database, builds a stored-procedure
' command with typed parameters, and runs it either on its own connection or inside the caller's
' transaction. It then copies the return value, and any @error output, back through ByRef
' arguments. Only calls made without a transaction close the command's connection afterwards.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetLienInformationRegister"
''' <summary>
''' Full overload for the lien register: both date bounds are optional, and each one is sent as SQL
''' NULL when it has no value. After execution, return_value and [error] receive what the procedure
''' wrote back. This is the only overload shown for this procedure, so callers must supply the
''' transaction and connection-string name explicitly, passing Nothing for either to get the
''' defaults.
''' </summary>
Public Shared Function pr_x_r_GetLienInformationRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			' Both Nothing and "" select the configured default name. For example, passing "" uses
			' ConfigManager.ConnectionStringName, while passing "Reports" creates the database
			' registered under "Reports". An unknown name fails here, before any command exists
			' and outside the Try block.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		' The command is created with stored-procedure command type. The parameter names added
		' below are passed as written, so they must match the procedure's declared parameters.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLienInformationRegister")
		' Declared with ReturnValue direction so the procedure's RETURN status can be read back
		' after execution. The incoming return_value only seeds the parameter.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value is sent as DBNull.Value. For example, p_fromdate = Nothing
		' reaches the procedure as NULL, leaving any default or NULL handling to the procedure
		' itself.
		If p_fromdate.HasValue = True Then
			db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate.HasValue = True Then
			db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput, so the caller's current [error] text is sent in and the procedure
		' may overwrite it.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size. With SqlClient, text longer
		' than this size that the procedure writes back is cut to this length.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue = True Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' Applied to every call from the shared configuration, in seconds. A procedure running
			' longer than this raises a timeout exception, and the Finally block still runs.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
				' Without a transaction, the library opens and uses its own connection for this
				' call. With a transaction, the command joins that transaction's connection, so
				' the work commits or rolls back with the caller's other statements.
				If transaction Is Nothing Then
					dataSet = db.ExecuteDataSet(dbCommand)
				Else
					dataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If
			' Output and return values are read only after ExecuteDataSet has finished reading the
			' results. If the value is DBNull, the caller's original return_value is left
			' unchanged rather than set to Nothing.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' Same rule as for the return value: a NULL @error leaves the caller's [error] string
			' as it was on entry.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			' The connection is closed only when this method supplied it. When a transaction was
			' passed, its connection belongs to the caller and must stay open so the caller can
			' commit or roll back. The State check avoids closing a connection that is missing or
			' already closed.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetLoanAccoountType"

	''' <summary>
	''' Convenience overload: no transaction and no connection-string name, so the call runs on its
	''' own connection against the configured default database.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanAccoountType(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanAccoountType(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Runs on its own connection against the named database. Nothing or "" here still falls back
	''' to the configured default.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanAccoountType(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanAccoountType(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction against the configured default database. The caller
	''' keeps ownership of the connection.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanAccoountType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanAccoountType(transaction, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLoanAccoountType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLoanAccoountType")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The caller's [error] value goes in and the procedure's text comes back, cut to 4000
		' characters as set on the next line.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		' With debug = Nothing, @Debug is sent as NULL instead of being left out, so the procedure
		' always receives this parameter.
		If debug.HasValue = True Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
				If transaction Is Nothing Then
					dataSet = db.ExecuteDataSet(dbCommand)
				Else
					dataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If
			' Because the CType runs only on a non-NULL value, return_value keeps its prior value
			' when no status comes back.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			' Transactional calls leave the connection open for the caller to commit or roll back.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetLoanAccountHeads"

	''' <summary>
	''' Convenience overload with defaults: no transaction and the configured connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanAccountHeads(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanAccountHeads(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Same as the default call, but against the named connection string, with Nothing or ""
	''' meaning the default.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanAccountHeads(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanAccountHeads(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default database.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanAccountHeads(transaction, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLoanAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLoanAccountHeads")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue = True Then
			' The name is sent exactly as written here, so it must match how the procedure
			' declares its debug parameter.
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
			' The return status is copied back only when present, so a NULL leaves the caller's
			' value untouched.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetLoanSchemeSlabDetails"

	''' <summary>
	''' Convenience overload with no transaction and the configured connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanSchemeSlabDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanSchemeSlabDetails(Nothing, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLoanSchemeSlabDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanSchemeSlabDetails(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default database.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanSchemeSlabDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanSchemeSlabDetails(transaction, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLoanSchemeSlabDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLoanSchemeSlabDetails")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue = True Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
				If transaction Is Nothing Then
					dataSet = db.ExecuteDataSet(dbCommand)
				Else
					dataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				' [error] receives the procedure's message only when it is not NULL.
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			' A caller-supplied transaction keeps its connection open after the call.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetLoanToDirDetails"

	''' <summary>
	''' Convenience overload: month and year are passed through unchanged, with no transaction and
	''' the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanToDirDetails(ByRef return_value As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanToDirDetails(Nothing, return_value, month, year, [error], debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLoanToDirDetails(ByRef return_value As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanToDirDetails(Nothing, return_value, month, year, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction; month and year are forwarded as given.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanToDirDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLoanToDirDetails(transaction, return_value, month, year, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full overload. Month and year are optional integers sent as NULL when missing; no range
	''' check happens here, so a value such as month = 13 goes to the procedure as is.
	''' </summary>
	Public Shared Function pr_x_r_GetLoanToDirDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLoanToDirDetails")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' For example, month = 3 sends 3, while month = Nothing sends NULL.
		If month.HasValue = True Then
			db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, month)
		Else
			db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If year.HasValue = True Then
			db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, year)
		Else
			db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' This procedure's @error buffer is much smaller than the others. For example, a
		' 150-character message would come back as its first 100 characters.
		dbCommand.Parameters("@error").Size = 100
		If debug.HasValue = True Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
				If transaction Is Nothing Then
					dataSet = db.ExecuteDataSet(dbCommand)
				Else
					dataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				' [error] is overwritten only when the procedure returned a non-NULL message.
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetLockedPMIApp"

	''' <summary>
	''' Convenience overload: this procedure takes no inputs, so only the return value is exchanged,
	''' with no transaction and the default connection.
	''' </summary>
	Public Shared Function pr_x_r_GetLockedPMIApp(ByRef return_value As Nullable(Of Integer)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLockedPMIApp(Nothing, return_value, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLockedPMIApp(ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLockedPMIApp(Nothing, return_value, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default database.
	''' </summary>
	Public Shared Function pr_x_r_GetLockedPMIApp(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLockedPMIApp(transaction, return_value, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLockedPMIApp(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLockedPMIApp")
		' The sole parameter is the return value. The procedure is expected to declare no inputs,
		' or defaults for all of them.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
				If transaction Is Nothing Then
					dataSet = db.ExecuteDataSet(dbCommand)
				Else
					dataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If
			' Only the return status is read back; a NULL leaves return_value unchanged.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			' Connections are closed only for non-transactional calls.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetLtMtStReport"

	''' <summary>
	''' Convenience overload: forwards the report date, the account head id and the summary flag
	''' unchanged, using no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetLtMtStReport(ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_issummary As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLtMtStReport(Nothing, return_value, p_asondate, p_accountheadid, p_issummary, debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLtMtStReport(ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_issummary As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLtMtStReport(Nothing, return_value, p_asondate, p_accountheadid, p_issummary, debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default database.
	''' </summary>
	Public Shared Function pr_x_r_GetLtMtStReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_issummary As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetLtMtStReport(transaction, return_value, p_asondate, p_accountheadid, p_issummary, debug, Nothing)
	End Function

	Public Shared Function pr_x_r_GetLtMtStReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_issummary As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetLtMtStReport")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' For example, p_asondate = Nothing sends NULL, leaving it to the procedure to decide
		' which date the report uses.
		If p_asondate.HasValue = True Then
			db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountheadid.HasValue = True Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The summary flag is a nullable Boolean: True, False or NULL each reach the procedure as
		' given.
		If p_issummary.HasValue = True Then
			db.AddParameter(dbCommand, "@p_isSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_issummary)
		Else
			db.AddParameter(dbCommand, "@p_isSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If debug.HasValue = True Then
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
			' The return status is copied back only when it is not NULL.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			Return dataSet
		Catch e As Exception
			Throw e
		Finally
			' A caller-supplied transaction keeps its connection open after the call.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_r_GetModificationLogTableName"

	''' <summary>
	''' Convenience overload: it passes Nothing for the transaction and the connection-string name,
	''' so the call runs on its own connection against the configured default database.
	''' </summary>
	Public Shared Function pr_x_r_GetModificationLogTableName(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_r_GetModificationLogTableName(Nothing, return_value, [error], debug, Nothing)
	End Function

#End Region
End Class
