' Calls a set of stored procedures named for alerts and auditing and returns each one's result
' sets as a DataSet. Each procedure has shorter overloads that fill in Nothing for the
' transaction, the connection string name, or both, and forward to the longest form. That form
' picks a database, builds a stored-procedure command and adds its parameters. It then runs the
' command with or without the caller's transaction and copies any non-null output values back
' through ByRef arguments. It closes the connection afterwards only when it ran without a
' transaction. All wrappers share ConfigManager's default connection string name and command
' timeout.
Imports System.Data.Common
Imports System.Data.SqlTypes

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.MessageHandler
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_GetSBQAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet
		' Runs outside any transaction. A Nothing or empty connectionStringName still falls back
		' to the configured default in the full overload.
		Return pr_al_GetSBQAlerts(Nothing, return_value, return_query, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_GetSBQAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' Passing Nothing as the name makes the full overload use the ConfigManager default
		' database, while the command itself runs through the caller's transaction.
		Return pr_al_GetSBQAlerts(transaction, return_value, return_query, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_GetSBQAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet

		' Nothing and "" for connectionStringName both select ConfigManager's default name. Any
		' other value must name a configured connection string, or CreateDatabase cannot resolve
		' it and the call fails before any command exists.
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name must match the server's procedure exactly. Parameters below are added
		' by name, not by position in the procedure's declaration.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_al_GetSBQAlerts")

		' With ReturnValue direction, the caller's return_value is not sent. The parameter only
		' receives the procedure's integer return code after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' InputOutput sends the caller's current return_query text to the procedure and lets the
		' procedure overwrite it.
		db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		' Size bounds the string carried each way, so at most 4000 characters come back in
		' return_query.
		dbCommand.Parameters("@Return_Query").Size = 4000

		' Same in/out pattern as @Return_Query. The caller's [error] text goes in, and up to 4000
		' characters can come back.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' A missing flag becomes DBNull.Value, so the procedure receives an explicit NULL rather
		' than its declared default. For example, debug = Nothing sends NULL, and debug = False
		' sends 0.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSet As DataSet
		Try
			' Set inside Try, so the Finally block still runs if reading the setting fails. Every
			' wrapper here takes its timeout from this same ConfigManager value.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' Without a transaction, the library opens its own connection for this call. With one,
			' the command joins the caller's transaction and its connection.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Outputs are read only after a successful run, and each is copied only when it is not
			' DBNull. Otherwise the ByRef argument keeps what the caller passed in. For example, a
			' return code of 0 sets return_value to 0, while a NULL @Return_Query leaves the
			' caller's string unchanged.
			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")))) Then
				return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
			End If

			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If


			' The DataSet holds one DataTable for each result set the procedure selected, in the
			' order they were produced.
			Return dataSet
		Catch objException As Exception
			' An exception from execution reaches the caller after Finally has run. In that case
			' none of the output values are copied, so the ByRef arguments keep their original
			' values.
			Throw objException
		Finally
			' The connection is closed only when no transaction was given. A caller-supplied
			' transaction still needs its connection open for later commands and for its commit or
			' rollback.
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ProcessAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_alertid As Nullable(Of Int32), _
				ByVal p_userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' Default database, no transaction. Both ids are forwarded unchanged, including Nothing.
		Return pr_al_ProcessAlerts(Nothing, return_value, p_alertid, p_userid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ProcessAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_alertid As Nullable(Of Int32), _
				ByVal p_userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet
		' Same as the shorter form, but the caller picks the connection string; "" still means the
		' default.
		Return pr_al_ProcessAlerts(Nothing, return_value, p_alertid, p_userid, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ProcessAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_alertid As Nullable(Of Int32), _
				ByVal p_userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction, with the database chosen from ConfigManager's
		' default name.
		Return pr_al_ProcessAlerts(transaction, return_value, p_alertid, p_userid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ProcessAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_alertid As Nullable(Of Int32), _
				ByVal p_userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet

		' Same database choice as the other wrappers: Nothing or "" selects the configured
		' default.
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Unlike pr_al_GetSBQAlerts, this command has no @Return_Query, so only the return code
		' and @error are read back.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_al_ProcessAlerts")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each nullable id maps to NULL when empty. For example, p_alertid = 5 and p_userid =
		' Nothing send 5 and NULL.
		If p_alertid.HasValue Then
			db.AddParameter(dbCommand, "@p_AlertId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_alertid)
		Else
			db.AddParameter(dbCommand, "@p_AlertId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid.HasValue Then
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's [error] goes in, and up to 4000 characters may come back once the procedure
		' has run.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' This procedure's flag is bound as @debug, and the name has to match its declaration on
		' the server. As elsewhere, Nothing is sent as NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSet As DataSet
		Try
			' The timeout comes from the shared ConfigManager setting, the same one all these
			' wrappers read.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Return code and error text are each copied only when not DBNull, and only after a
			' successful run.
			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If


			' Any result sets the procedure selects come back as tables in this DataSet.
			Return dataSet
		Catch objException As Exception
			Throw objException
		Finally
			' The connection is closed only when this method ran without a transaction, leaving
			' caller-owned connections open.
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal alertid As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' Forwards with no transaction and no connection name, so the default configured database
		' is used.
		Return pr_al_ShowAlerts(Nothing, return_value, alertid, return_query, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal alertid As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet
		' Same forwarding, but with a caller-chosen connection string name.
		Return pr_al_ShowAlerts(Nothing, return_value, alertid, return_query, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal alertid As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' Runs in the caller's transaction against the default connection string name.
		Return pr_al_ShowAlerts(transaction, return_value, alertid, return_query, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal alertid As Nullable(Of Int32), _
				ByRef return_query As String, _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet

		' Nothing or "" selects ConfigManager's connection string name; anything else is looked up
		' as given.
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' This procedure takes an alert id input and returns text through @Return_Query and
		' @error.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_al_ShowAlerts")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An alertid of Nothing is sent as NULL; any integer, including 0, is sent as that value.
		If alertid.HasValue Then
			db.AddParameter(dbCommand, "@alertId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, alertid)
		Else
			db.AddParameter(dbCommand, "@alertId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's return_query is sent in, and up to 4000 characters can replace it after
		' execution.
		db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		dbCommand.Parameters("@Return_Query").Size = 4000

		' Same 4000-character in/out text slot for @error.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' The flag is sent as NULL when debug has no value, rather than leaving the procedure's
		' default in place.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSet As DataSet
		Try
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' Without a transaction, the library handles its own connection; otherwise the command
			' joins the caller's transaction.
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Each output overwrites its ByRef argument only when the server returned a non-null
			' value.
			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")))) Then
				return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
			End If

			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If


			Return dataSet
		Catch objException As Exception
			Throw objException
		Finally
			' A supplied transaction leaves the connection open for the caller to finish the
			' transaction.
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowUserAllAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' No transaction and no connection name, so the configured default database is used.
		Return pr_al_ShowUserAllAlerts(Nothing, return_value, userid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowUserAllAlerts( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet
		' Caller-chosen connection string name; the command still runs outside any transaction.
		Return pr_al_ShowUserAllAlerts(Nothing, return_value, userid, [error], debug, connectionStringName)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowUserAllAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean)) As DataSet
		' Runs in the caller's transaction with the default connection string name.
		Return pr_al_ShowUserAllAlerts(transaction, return_value, userid, [error], debug, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_al_ShowUserAllAlerts( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal userid As Nullable(Of Int32), _
				ByRef [error] As String, _
				ByVal debug As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet

		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Inputs are a user id and the debug flag; only the return code and @error come back.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_al_ShowUserAllAlerts")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' userid = Nothing sends NULL, so the procedure, not this wrapper, decides what a missing
		' user means.
		If userid.HasValue Then
			db.AddParameter(dbCommand, "@userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
		Else
			db.AddParameter(dbCommand, "@userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Up to 4000 characters of error text can be returned into the caller's [error].
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSet As DataSet
		Try
			' Same shared timeout setting as every other command built here.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Outputs are copied only after success and only when not DBNull.
			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If


			Return dataSet
		Catch objException As Exception
			Throw objException
		Finally
			' The connection is closed only if this call ran on its own connection rather than
			' inside a transaction.
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_AuditObject( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_newobjectxml As String, _
				ByVal p_isauditdelete As Nullable(Of Boolean)) As DataSet
		' Forwards with no transaction and the default connection string name.
		Return pr_audit_AuditObject(Nothing, return_value, p_tablename, p_newobjectxml, p_isauditdelete, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_AuditObject( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_newobjectxml As String, _
				ByVal p_isauditdelete As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet
		' Same, but the caller names the connection string to use.
		Return pr_audit_AuditObject(Nothing, return_value, p_tablename, p_newobjectxml, p_isauditdelete, connectionStringName)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_AuditObject( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_newobjectxml As String, _
				ByVal p_isauditdelete As Nullable(Of Boolean)) As DataSet
		' Runs in the caller's transaction against the default database.
		Return pr_audit_AuditObject(transaction, return_value, p_tablename, p_newobjectxml, p_isauditdelete, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_AuditObject( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_newobjectxml As String, _
				ByVal p_isauditdelete As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet

		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' This command has only input parameters besides the return code; any rows it selects come
		' back in the DataSet.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_audit_AuditObject")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Strings are checked against Nothing rather than emptiness. p_tablename = "" is sent as
		' empty text, and only Nothing becomes NULL.
		If (Not (p_tablename Is Nothing)) Then
			db.AddParameter(dbCommand, "@p_TableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tablename)
		Else
			db.AddParameter(dbCommand, "@p_TableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size caps the table-name text sent to the procedure at 100 characters.
		dbCommand.Parameters("@p_TableName").Size = 100

		' The XML text follows the same rule: Nothing becomes NULL, and "" stays empty text.
		If (Not (p_newobjectxml Is Nothing)) Then
			db.AddParameter(dbCommand, "@p_newObjectXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_newobjectxml)
		Else
			db.AddParameter(dbCommand, "@p_newObjectXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size caps the XML text carried by this parameter at 4000 characters.
		dbCommand.Parameters("@p_newObjectXml").Size = 4000

		' A missing delete flag is sent as NULL; True and False are sent as 1 and 0.
		If p_isauditdelete.HasValue Then
			db.AddParameter(dbCommand, "@p_isAuditDelete", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isauditdelete)
		Else
			db.AddParameter(dbCommand, "@p_isAuditDelete", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSet As DataSet
		Try
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' The return code is the only output here, copied when the server returned a non-null
			' value.
			If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
			End If


			Return dataSet
		Catch objException As Exception
			Throw objException
		Finally
			' Connections are closed only when this method ran without a caller transaction.
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_createTriggersXml( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_iscreateinserttrigger As Nullable(Of Boolean), _
				ByVal p_iscreateupdatetrigger As Nullable(Of Boolean), _
				ByVal p_iscreatedeletetrigger As Nullable(Of Boolean), _
				ByVal p_onlydropthetrigger As Nullable(Of Boolean)) As DataSet
		' Forwards the table name and the four flags unchanged and in order: insert, update,
		' delete, drop-only. It adds no transaction and no connection name.
		Return pr_audit_createTriggersXml(Nothing, return_value, p_tablename, p_iscreateinserttrigger, p_iscreateupdatetrigger, p_iscreatedeletetrigger, p_onlydropthetrigger, Nothing)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_createTriggersXml( _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_iscreateinserttrigger As Nullable(Of Boolean), _
				ByVal p_iscreateupdatetrigger As Nullable(Of Boolean), _
				ByVal p_iscreatedeletetrigger As Nullable(Of Boolean), _
				ByVal p_onlydropthetrigger As Nullable(Of Boolean), _
				ByVal connectionStringName As String) As DataSet
		' Same forwarding, with a caller-chosen connection string name and no transaction.
		Return pr_audit_createTriggersXml(Nothing, return_value, p_tablename, p_iscreateinserttrigger, p_iscreateupdatetrigger, p_iscreatedeletetrigger, p_onlydropthetrigger, connectionStringName)

	End Function

	''' <summary>
	''' This method is automatically generated. Please do not modify it manually.
	''' </summary>
	Public Shared Function pr_audit_createTriggersXml( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Nullable(Of Int32), _
				ByVal p_tablename As String, _
				ByVal p_iscreateinserttrigger As Nullable(Of Boolean), _
				ByVal p_iscreateupdatetrigger As Nullable(Of Boolean), _
				ByVal p_iscreatedeletetrigger As Nullable(Of Boolean), _
				ByVal p_onlydropthetrigger As Nullable(Of Boolean)) As DataSet
		' Same forwarding, inside the caller's transaction, with Nothing for the connection string
		' name.
		Return pr_audit_createTriggersXml(transaction, return_value, p_tablename, p_iscreateinserttrigger, p_iscreateupdatetrigger, p_iscreatedeletetrigger, p_onlydropthetrigger, Nothing)

	End Function

End Class
