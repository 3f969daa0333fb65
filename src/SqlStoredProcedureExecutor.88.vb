' Each public method wraps one stored procedure and returns all of its result sets as a DataSet.
' Per procedure, the shorter overloads fill in Nothing for the transaction, the connection string
' name, or both, and forward to the fullest overload. That overload picks the database, builds the
' command and maps missing inputs to SQL NULL. It then runs the command inside the caller's
' transaction when one is given, and copies the return code and any error text back through ByRef
' arguments. Every call reads the default connection name and command timeout from the shared
' ConfigManager settings.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	#Region "Custom Method"

	''' <summary>
	''' Runs pr_g_getAccountHead and returns its result sets. It has no shorter overloads, so
	''' callers pass Nothing for the transaction or connection string name themselves. Unlike the
	''' other procedures here, it exchanges no error message.
	''' </summary>
	Public Shared Function pr_g_getAccountHead(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal select_criteria As String, ByVal rowcount As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		' Nothing and "" both fall back to the configured default name. Only a non-empty name
		' selects a different configured connection.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getAccountHead")

		' With ReturnValue direction, the value passed in is not sent to the procedure. The
		' parameter only receives the procedure's integer return code after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' A Nothing string becomes DBNull.Value, so the procedure sees SQL NULL. An empty string
		' is sent as an empty value, not as NULL.
		If (select_criteria IsNot Nothing) Then
			db.AddParameter(command, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, select_criteria)
		Else
			db.AddParameter(command, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The size is set after both branches, so the declared length of 1000 applies whether the
		' value is text or NULL. The name in this lookup must match the name given to AddParameter
		' exactly.
		command.Parameters("@select_criteria").Size = 1000

		' With a value, for example 50, the number is sent. With no value, SQL NULL is sent, and
		' the procedure decides what an absent row count means.
		If rowcount.HasValue Then
			db.AddParameter(command, "@rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, rowcount)
		Else
			db.AddParameter(command, "@rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from shared configuration and is the same for every wrapper here.
			' It is set inside the Try, so a failure still reaches the Finally cleanup.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet

			' Without a transaction, the library opens and manages a connection for this call.
			' With one, the command runs on the transaction's connection, so its work commits or
			' rolls back with the caller's other commands.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' Output values are read only after ExecuteDataSet has consumed all results, because
			' the provider fills them in at that point. A DBNull return code leaves the caller's
			' return_value unchanged instead of clearing it.
			If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType((db.GetParameterValue(command, "@RETURN_VALUE")), Nullable(Of Int32))
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' Cleanup runs only when no transaction was supplied. A supplied transaction's
			' connection belongs to the caller, and closing it would break the caller's later
			' commands in that transaction. The null and state checks avoid failing when no
			' connection is attached or it is already closed.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest form: no transaction and the default connection. It forwards Nothing for both to
	''' the six-argument overload.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadCode(ByRef return_value As Nullable(Of Int32), ByVal p_codepreffix As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadCode(Nothing, return_value, p_codepreffix, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Uses the given connection name, without a transaction.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadCode(ByRef return_value As Nullable(Of Int32), ByVal p_codepreffix As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_g_getAccountHeadCode(Nothing, return_value, p_codepreffix, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection name.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadCode(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_codepreffix As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadCode(transaction, return_value, p_codepreffix, [error], debug, Nothing)
	End Function

	Public Shared Function pr_g_getAccountHeadCode(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_codepreffix As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getAccountHeadCode")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Same Nothing-to-NULL mapping as the other string inputs.
		If (p_codepreffix IsNot Nothing) Then
			db.AddParameter(command, "@p_codePreffix", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_codepreffix)
		Else
			db.AddParameter(command, "@p_codePreffix", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The declared length is one character, so the parameter is described as holding a
		' single-character prefix such as "A".
		command.Parameters("@p_codePreffix").Size = 1

		' InputOutput sends the caller's current error text in. Whatever the procedure leaves in
		' the parameter comes back after execution.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A string output parameter needs a declared size to carry its returned value. Here 4000
		' bounds how much of the message can come back.
		command.Parameters("@error").Size = 4000

		' True or False is sent as a boolean value, and no value is sent as SQL NULL.
		If debug.HasValue Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet

			' The execution path and cleanup match pr_g_getAccountHead, so the same ownership rule
			' for the connection applies.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType((db.GetParameterValue(command, "@RETURN_VALUE")), Nullable(Of Int32))
			End If
			' Error text is copied back only when it is not DBNull. If the procedure leaves @error
			' NULL, the caller keeps the string it passed in.
			If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' No transaction, default connection: Nothing is forwarded for both.
	''' </summary>
	Public Shared Function pr_g_getAccountHeads(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeads(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Given connection name, no transaction.
	''' </summary>
	Public Shared Function pr_g_getAccountHeads(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_g_getAccountHeads(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection name.
	''' </summary>
	Public Shared Function pr_g_getAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeads(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full form for pr_g_getAccountHeads. It takes no filter inputs, only the error message, the
	''' debug flag and the return code.
	''' </summary>
	Public Shared Function pr_g_getAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getAccountHeads")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Here the name is spelled @Error with a capital E. The Size line and both
		' GetParameterValue calls below use the same spelling, so all of them must change
		' together.
		db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@Error").Size = 4000

		' This family spells the flag @Debug. Each procedure family keeps its own spelling.
		If debug.HasValue Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet

			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' Return code and error text are read back only after the DataSet is filled, and each
			' is skipped when DBNull.
			If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType((db.GetParameterValue(command, "@RETURN_VALUE")), Nullable(Of Int32))
			End If
			If Not (IsDBNull(db.GetParameterValue(command, "@Error"))) Then
				[error] = CType(db.GetParameterValue(command, "@Error"), String)
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when the library opened it for this call, never
			' when the caller supplied a transaction.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' No transaction, default connection.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTree(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadsForHeadTree(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Given connection name, no transaction.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTree(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_g_getAccountHeadsForHeadTree(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection name.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTree(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadsForHeadTree(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full form for pr_g_getAccountHeadsForHeadTree. Its parameters, names and flow are the same
	''' as pr_g_getAccountHeads; only the procedure name differs.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTree(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getAccountHeadsForHeadTree")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@Error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet

			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType((db.GetParameterValue(command, "@RETURN_VALUE")), Nullable(Of Int32))
			End If
			' If the procedure leaves @Error NULL, the caller's original text survives.
			If Not (IsDBNull(db.GetParameterValue(command, "@Error"))) Then
				[error] = CType(db.GetParameterValue(command, "@Error"), String)
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' No transaction, default connection.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTreeTemplet(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadsForHeadTreeTemplet(Nothing, return_value, p_accountheadcode, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Given connection name, no transaction.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTreeTemplet(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_g_getAccountHeadsForHeadTreeTemplet(Nothing, return_value, p_accountheadcode, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection name.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTreeTemplet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadsForHeadTreeTemplet(transaction, return_value, p_accountheadcode, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full form for pr_g_getAccountHeadsForHeadTreeTemplet. It sends a one-character account head
	''' code together with the error and debug parameters.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsForHeadTreeTemplet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getAccountHeadsForHeadTreeTemplet")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If (p_accountheadcode IsNot Nothing) Then
			' AnsiStringFixedLength with a size of 1 describes a fixed single-character value.
			' Nothing still becomes NULL.
			db.AddParameter(command, "@p_accountHeadCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadcode)
		Else
			db.AddParameter(command, "@p_accountHeadCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_accountHeadCode").Size = 1

		' Lowercase @error here. The Size line and the read-back below use the same spelling.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000

		If debug.HasValue Then
			' This family spells the flag @debug in lower case, unlike @Debug in the two families
			' above.
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet

			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' The return code and error are copied back only after execution, and each is skipped
			' when DBNull.
			If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType((db.GetParameterValue(command, "@RETURN_VALUE")), Nullable(Of Int32))
			End If
			If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' No transaction, default connection. Both ids may be left without a value.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsMappedToTemplet(ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadsMappedToTemplet(Nothing, return_value, p_templetreportrowid, p_templetcolumnsid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Given connection name, no transaction.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsMappedToTemplet(ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_g_getAccountHeadsMappedToTemplet(Nothing, return_value, p_templetreportrowid, p_templetcolumnsid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection name.
	''' </summary>
	Public Shared Function pr_g_getAccountHeadsMappedToTemplet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_g_getAccountHeadsMappedToTemplet(transaction, return_value, p_templetreportrowid, p_templetcolumnsid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_g_getAccountHeadsMappedToTemplet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_templetreportrowid As Nullable(Of Int32), ByVal p_templetcolumnsid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getAccountHeadsMappedToTemplet")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each id is handled on its own. For example, row id 12 with no columns id sends 12 and
		' NULL, and the procedure decides how to treat the missing id.
		If p_templetreportrowid.HasValue Then
			db.AddParameter(command, "@p_templetReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportrowid)
		Else
			db.AddParameter(command, "@p_templetReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_templetcolumnsid.HasValue Then
			db.AddParameter(command, "@p_templetColumnsId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetcolumnsid)
		Else
			db.AddParameter(command, "@p_templetColumnsId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Same two-way error message handling as the other families, with the same 4000 size.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet

			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' The return code is read after the results are consumed, and a DBNull code leaves
			' return_value unchanged.
			If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
				return_value = CType((db.GetParameterValue(command, "@RETURN_VALUE")), Nullable(Of Int32))
			End If
			' The error text follows the same rule: a NULL from the procedure keeps the caller's
			' string.
			If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is not closed when a transaction was passed in, since the caller
			' still needs it to commit or roll back.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Forwards with no transaction and the default connection. p_parentsstring is passed on ByRef,
	''' so any value the full overload assigns reaches the caller through this wrapper.
	''' </summary>
	Public Shared Function pr_g_getAllParentsOfAccountHead(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef p_parentsstring As String) As DataSet
		Return pr_g_getAllParentsOfAccountHead(Nothing, return_value, p_accountheadid, p_parentsstring, Nothing)
	End Function

	''' <summary>
	''' Uses the given connection name with no transaction. p_parentsstring is again passed through
	''' ByRef.
	''' </summary>
	Public Shared Function pr_g_getAllParentsOfAccountHead(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef p_parentsstring As String, ByVal connectionStringName As String) As DataSet
		Return pr_g_getAllParentsOfAccountHead(Nothing, return_value, p_accountheadid, p_parentsstring, connectionStringName)
	End Function

	''' <summary>
	''' Runs in the caller's transaction on the default connection name. Nothing stands in for the
	''' connection string name, which selects the configured default.
	''' </summary>
	Public Shared Function pr_g_getAllParentsOfAccountHead(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByRef p_parentsstring As String) As DataSet
		Return pr_g_getAllParentsOfAccountHead(transaction, return_value, p_accountheadid, p_parentsstring, Nothing)
	End Function

	#End Region
End Class
