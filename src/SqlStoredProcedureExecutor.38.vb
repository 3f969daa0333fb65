' Wraps a group of stored procedures as shared functions on SqlStoredProcedureExecutor, and each
' call returns the procedure's result sets as a DataSet. The short overloads fill in Nothing for
' the transaction, the connection-string name or both, then forward to a full overload. Each full
' overload resolves a Database through DatabaseFactory and builds a stored-procedure command. It
' binds parameters by name, turning missing inputs into DBNull, runs the command, and copies the
' return code and any output parameters back into ByRef arguments. ConfigManager supplies the
' default connection name and the command timeout. Without a transaction the command's connection
' is closed afterwards; with one it is left to the caller.
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "Stored Procedure Execution Methods"

	''' <summary>
	''' Executes the procedure pr_a_RemoveResponsibilityRightsFromUserRights.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_RemoveResponsibilityRightsFromUserRights( _
		ByVal transaction As DbTransaction _
		, ByRef return_value As System.Nullable(Of Integer) _
		, ByVal p_userid As System.Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As System.Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
		) As  DataSet

		' Nothing and "" both count as no name, so either picks the default connection from
		' ConfigManager; a name such as "Archive" is handed to DatabaseFactory unchanged.
		Dim db As Database
		If ([String].IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The parameter names added below are the ones the procedure receives, so they must keep
		' matching its declared parameters.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_RemoveResponsibilityRightsFromUserRights")
		' With ReturnValue direction the value passed in is not sent; the parameter only reserves
		' the slot that the procedure's integer RETURN fills after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A user id of 42 is sent as 42, while Nothing becomes DBNull so the procedure sees SQL
		' NULL rather than a boxed empty Nullable.
		If (p_userid.HasValue) Then
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' InputOutput sends the caller's current text in and lets the procedure overwrite it with
		' its own message.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The size is set on the parameter fetched back by name after it is added. A
		' variable-length output needs a size so the provider can reserve room for the returned
		' text, and 4000 bounds the length read back.
		dbCommand.Parameters("@error").Size = 4000
		' Three states reach the procedure: True or False as a boolean, and Nothing as NULL.
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' CommandTimeout is in seconds and applies only to this command, taking the shared
			' value from ConfigManager on every call.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim retValue As DataSet
			' Without a transaction Enterprise Library supplies its own connection for the call.
			' With one, the command runs on the transaction's connection, so its work commits or
			' rolls back with the caller's transaction.
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Output values can only be read after execution. When a value comes back as DBNull,
			' the caller's previous return_value is left in place rather than being cleared.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' If the procedure leaves @error NULL, [error] keeps whatever text the caller passed
			' in.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			' The ByRef write-backs happen before this return, so if execution throws,
			' return_value and [error] still hold the caller's original values.
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' Runs after success and after an exception alike. The connection is closed only when
			' no transaction was given, because a transaction's connection belongs to the caller
			' and closing it would end that transaction.
			If (transaction Is Nothing) Then
				' The null check covers a command that has no connection attached by the time the
				' finally block runs.
				If (Not dbCommand.Connection Is Nothing) Then
					If (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the procedure pr_a_ResponsibilityRightsToUserRights.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_ResponsibilityRightsToUserRights(ByRef return_value As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal enteredbyuserid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards with Nothing for both the transaction and the connection name, so the call uses
		' the default connection and manages its own connection.
		Return pr_a_ResponsibilityRightsToUserRights(Nothing, return_value, p_userid, enteredbyuserid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_ResponsibilityRightsToUserRights.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_ResponsibilityRightsToUserRights(ByRef return_value As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal enteredbyuserid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' The name is passed through as given, so Nothing or "" still falls back to the default
		' from ConfigManager.
		Return pr_a_ResponsibilityRightsToUserRights(Nothing, return_value, p_userid, enteredbyuserid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_ResponsibilityRightsToUserRights.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_ResponsibilityRightsToUserRights(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal enteredbyuserid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' The connection name is left as Nothing, so the Database comes from the default name,
		' while the command itself runs on the transaction's connection.
		Return pr_a_ResponsibilityRightsToUserRights(transaction, return_value, p_userid, enteredbyuserid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_ResponsibilityRightsToUserRights.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_ResponsibilityRightsToUserRights( _
		ByVal transaction As DbTransaction _
		, ByRef return_value As System.Nullable(Of Integer) _
		, ByVal p_userid As System.Nullable(Of Integer) _
		, ByVal enteredbyuserid As System.Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As System.Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
		) As  DataSet

		' Resolves the Database the same way as pr_a_RemoveResponsibilityRightsFromUserRights: an
		' empty or missing name selects ConfigManager's default.
		Dim db As Database
		If ([String].IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Parameter order below follows the declaration order of the function's arguments, and
		' each parameter is matched by its name.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_ResponsibilityRightsToUserRights")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (p_userid.HasValue) Then
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The entering user is bound independently of the target user. For example, p_userid 7
		' with enteredbyuserid Nothing sends @p_UserId 7 and @EnteredByUserId NULL.
		If (enteredbyuserid.HasValue) Then
			db.AddParameter(dbCommand, "@EnteredByUserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, enteredbyuserid)
		Else
			db.AddParameter(dbCommand, "@EnteredByUserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The same 4000-wide InputOutput message slot used by the other rights procedures, so a
		' message can flow both in and out.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout is assigned inside the Try, so a failure here still reaches the Finally
			' that closes an owned connection.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim retValue As DataSet
			' Choosing between the two ExecuteDataSet forms decides who owns the connection: the
			' library without a transaction, the caller with one.
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Reading RETURN_VALUE twice, once to test and once to convert, is harmless because
			' both reads return the stored parameter value. The CType turns the boxed Int32 into a
			' Nullable(Of Integer).
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			' Each result set the procedure returns becomes a table in this DataSet, in the order
			' the procedure produces them.
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' With a caller's transaction the connection stays open so further commands can join
			' the same transaction before it is committed or rolled back.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) Then
					If (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getMenus.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getMenus(ByRef return_value As System.Nullable(Of Integer), ByVal p_menus As String, ByVal p_module As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards with no transaction and no connection name. The p_out_totalrowcount and
		' return_value arguments are ByRef, so the full overload's write-backs reach the original
		' caller through this wrapper.
		Return pr_a_SB_getMenus(Nothing, return_value, p_menus, p_module, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getMenus.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getMenus(ByRef return_value As System.Nullable(Of Integer), ByVal p_menus As String, ByVal p_module As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Only the transaction is defaulted here; the connection name decides which configured
		' database is queried.
		Return pr_a_SB_getMenus(Nothing, return_value, p_menus, p_module, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getMenus.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getMenus(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_menus As String, ByVal p_module As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction on the default connection name, with the total row
		' count still returned through the ByRef argument.
		Return pr_a_SB_getMenus(transaction, return_value, p_menus, p_module, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getMenus.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getMenus( _
		ByVal transaction As DbTransaction _
		, ByRef return_value As System.Nullable(Of Integer) _
		, ByVal p_menus As String _
		, ByVal p_module As String _
		, ByVal p_rowcount As System.Nullable(Of Integer) _
		, ByRef p_out_totalrowcount As System.Nullable(Of Integer) _
		, ByVal p_criteria As String _
		, ByVal debug As System.Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
		) As  DataSet

		' An empty connectionStringName is treated like Nothing and falls back to the default
		' connection.
		Dim db As Database
		If ([String].IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_SB_getMenus")
		' The procedure's integer return code is captured here and copied back after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Only Nothing becomes NULL. An empty string "" is not Nothing, so it is sent as an empty
		' string, which the procedure can tell apart from NULL.
		If (Not p_menus Is Nothing) Then
			db.AddParameter(dbCommand, "@p_menus", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_menus)
		Else
			db.AddParameter(dbCommand, "@p_menus", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The declared length is fixed at 100 after the parameter is added, so the menus value
		' sent is bounded by that size.
		dbCommand.Parameters("@p_menus").Size = 100
		If (Not p_module Is Nothing) Then
			db.AddParameter(dbCommand, "@p_module", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_module)
		Else
			db.AddParameter(dbCommand, "@p_module", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		dbCommand.Parameters("@p_module").Size = 100
		' A row count of 50 is sent as 50, and Nothing is sent as NULL.
		If (p_rowcount.HasValue) Then
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's current value goes in as it is, without the DBNull substitution used for
		' the plain inputs. The procedure's value comes back into the ByRef argument after
		' execution.
		db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If (Not p_criteria Is Nothing) Then
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The criteria text is declared ten times wider than the menu and module filters, at 1000
		' characters.
		dbCommand.Parameters("@p_criteria").Size = 1000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim retValue As DataSet
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' This procedure takes no @error parameter, so the return code and the total row count
			' are the only values passed back through ByRef.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' If the procedure sets the total to 230, p_out_totalrowcount becomes 230; if it
			' leaves NULL, the caller's previous value stays.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
				p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
			End If

			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this call owned it, matching the rule used by the
			' rights procedures.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) Then
					If (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getModule.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getModule(ByRef return_value As System.Nullable(Of Integer), ByVal p_modulecode As String, ByVal p_modulename As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards with Nothing for both the transaction and the connection name, so the module
		' lookup runs on the default connection.
		Return pr_a_SB_getModule(Nothing, return_value, p_modulecode, p_modulename, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getModule.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getModule(ByRef return_value As System.Nullable(Of Integer), ByVal p_modulecode As String, ByVal p_modulename As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' The connection name chooses the configured database, and the call still runs outside any
		' transaction.
		Return pr_a_SB_getModule(Nothing, return_value, p_modulecode, p_modulename, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getModule.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getModule(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_modulecode As String, ByVal p_modulename As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' The lookup joins the caller's transaction, and the connection name is left as Nothing so
		' the default applies.
		Return pr_a_SB_getModule(transaction, return_value, p_modulecode, p_modulename, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_SB_getModule.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_SB_getModule( _
		ByVal transaction As DbTransaction _
		, ByRef return_value As System.Nullable(Of Integer) _
		, ByVal p_modulecode As String _
		, ByVal p_modulename As String _
		, ByVal p_rowcount As System.Nullable(Of Integer) _
		, ByRef p_out_totalrowcount As System.Nullable(Of Integer) _
		, ByVal p_criteria As String _
		, ByVal debug As System.Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
		) As  DataSet

		' The connection name is resolved exactly as in pr_a_SB_getMenus.
		Dim db As Database
		If ([String].IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command targets the module procedure, but the parameters follow the same filter,
		' row-count and total pattern as the menu lookup.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_SB_getModule")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A missing module code becomes NULL, while a supplied code, even an empty one, is sent as
		' text.
		If (Not p_modulecode Is Nothing) Then
			db.AddParameter(dbCommand, "@p_moduleCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_modulecode)
		Else
			db.AddParameter(dbCommand, "@p_moduleCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Both module filters are declared at 100 characters, just like the menu filters.
		dbCommand.Parameters("@p_moduleCode").Size = 100
		If (Not p_modulename Is Nothing) Then
			db.AddParameter(dbCommand, "@p_moduleName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_modulename)
		Else
			db.AddParameter(dbCommand, "@p_moduleName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		dbCommand.Parameters("@p_moduleName").Size = 100
		' Nothing for p_rowcount sends NULL, leaving the row limit to the procedure.
		If (p_rowcount.HasValue) Then
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' This is the only output the module lookup returns besides the return code.
		db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If (Not p_criteria Is Nothing) Then
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The criteria parameter is declared at 1000 characters, wider than the two module
		' filters.
		dbCommand.Parameters("@p_criteria").Size = 1000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim retValue As DataSet
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' A DBNull return value leaves the caller's return_value unchanged.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' The total is written back only when the procedure set it to a non-NULL value.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
				p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
			End If

			' The result sets come back as tables in the DataSet, and the ByRef outputs have
			' already been updated at this point.
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied, as in the other full
			' overloads.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) Then
					If (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UnblockUser.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UnblockUser(ByRef return_value As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards with no transaction and no connection name, so unblocking runs as its own unit
		' of work on the default connection.
		Return pr_a_UnblockUser(Nothing, return_value, p_userid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UnblockUser.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UnblockUser(ByRef return_value As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' The named connection is used, and the command runs outside any transaction.
		Return pr_a_UnblockUser(Nothing, return_value, p_userid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UnblockUser.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UnblockUser(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' The unblock becomes part of the caller's transaction, so a later rollback by the caller
		' undoes it.
		Return pr_a_UnblockUser(transaction, return_value, p_userid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UnblockUser.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UnblockUser( _
		ByVal transaction As DbTransaction _
		, ByRef return_value As System.Nullable(Of Integer) _
		, ByVal p_userid As System.Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As System.Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
		) As  DataSet

		' The Database is chosen from the connection name, or from ConfigManager's default when
		' the name is empty.
		Dim db As Database
		If ([String].IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command's parameter set is the same as
		' pr_a_RemoveResponsibilityRightsFromUserRights: return code, user id, message and debug
		' flag.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_UnblockUser")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The user id parameter is spelled "@p_userid" here, and that spelling is the name sent to
		' this procedure.
		If (p_userid.HasValue) Then
			db.AddParameter(dbCommand, "@p_userid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_userid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The message goes in as given and is replaced by the procedure's text when it returns a
		' non-NULL @error.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Setting the timeout and executing inside the Try ensures the Finally still closes a
		' connection this call opened, even on failure.
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim retValue As DataSet
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' The return code and the message are read back only after ExecuteDataSet completes
			' without throwing.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If

			' The DataSet holds whatever result sets the procedure returns, and it may contain no
			' tables if the procedure returns none.
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' A caller-supplied transaction keeps its connection open after this call.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) Then
					If (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UserRightsRetrive.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UserRightsRetrive(ByRef return_value As System.Nullable(Of Integer), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards with Nothing for both the transaction and the connection name. p_condition is
		' passed through unchanged.
		Return pr_a_UserRightsRetrive(Nothing, return_value, p_condition, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UserRightsRetrive.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UserRightsRetrive(ByRef return_value As System.Nullable(Of Integer), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Only the transaction is defaulted to Nothing; the connection name is forwarded as given.
		Return pr_a_UserRightsRetrive(Nothing, return_value, p_condition, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the procedure pr_a_UserRightsRetrive.
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_a_UserRightsRetrive(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards the caller's transaction and leaves the connection name as Nothing.
		Return pr_a_UserRightsRetrive(transaction, return_value, p_condition, [error], debug, Nothing)
	End Function

#End Region

End Class
