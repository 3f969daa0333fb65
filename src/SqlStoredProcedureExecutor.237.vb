' Runs a fixed set of stored procedures through the Enterprise Library Data block and returns
' their result sets as a DataSet. It also copies the procedure's return code and output strings
' into the caller's ByRef arguments. Each procedure has a family of shared overloads. The shorter
' ones pass Nothing for the transaction, the connection string name or both, and forward to the
' full overload. The full overload resolves a Database, builds a stored-procedure command with one
' parameter per argument, and runs it either on its own or inside the caller's transaction. It
' then reads the output parameters back, and whether the connection is closed afterwards depends
' on that same transaction argument.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Properties & Fields"


#Region "BankTemplates.pr_x_GetSBQBatchTransactionTemplateSearch - DataSet - MultipleActiveResultSets"

		''' <summary>
		''' Full overload for the batch transaction template search, taking only the shared return,
		''' query, error and debug arguments. A transaction of Nothing makes the call run on a
		''' connection the data block opens for it.
		''' </summary>
		Public Shared Function pr_x_GetSBQBatchTransactionTemplateSearch(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet

			Dim db As Database

			' IsNullOrEmpty treats Nothing and "" alike, so both fall back to
			' ConfigManager.ConnectionStringName. Any other value must name a connection string
			' known to the data block's configuration, or CreateDatabase fails before a command is
			' built.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Parameters are bound by name, so every name string added below must match the
			' procedure's own parameter name.
			Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQBatchTransactionTemplateSearch")
			' A ReturnValue-direction parameter is not sent to the server, so whatever
			' return_value holds on entry has no effect. It only receives the procedure's RETURN
			' code after execution.
			db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' return_query and error go in as InputOutput, so their current values are sent to the
			' procedure and may be replaced by what it writes back.
			db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
			' Variable-length output strings need an explicit Size before ADO.NET can bind them,
			' and 4000 caps how many characters the procedure can return here. This name must
			' repeat the one given to AddParameter, and so must the GetParameterValue call below.
			command.Parameters("@return_Query").Size = 4000
			db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			command.Parameters("@error").Size = 4000
			' A debug of Nothing is sent as DBNull, so the procedure receives an explicit NULL
			' rather than any default it declares for the parameter.
			If debug.HasValue Then
				db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				' The timeout is read from ConfigManager on every call, so one setting governs
				' every procedure in this class.
				command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim returnValue As DataSet

				' Without a transaction, the data block supplies and opens the connection itself.
				' With one, the command runs on the transaction's connection, so it sees and joins
				' the caller's uncommitted work.
				If transaction Is Nothing Then
					returnValue = db.ExecuteDataSet(command)
				Else
					returnValue = db.ExecuteDataSet(command, transaction)
				End If

				' Outputs are read only after ExecuteDataSet returns, and each is copied back only
				' when it is not DBNull. A NULL output therefore leaves the caller's variable as
				' it was passed in: if the caller passes error = "" and the procedure leaves
				' @error NULL, error is still "" afterwards.
				If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
					' The Object from GetParameterValue is converted implicitly into the
					' Nullable(Of Integer), so a RETURN 0 in the procedure leaves return_value =
					' 0.
					return_value = db.GetParameterValue(command, "@RETURN_VALUE")
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
					return_query = CStr(db.GetParameterValue(command, "@return_Query"))
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
					[error] = CStr(db.GetParameterValue(command, "@error"))
				End If


				' The DataSet is returned only after all outputs are copied, so the caller can
				' check return_value and error together with the tables. Each result set the
				' procedure emits becomes one table, in order.
				Return returnValue
			Catch ex As Exception
				' Any failure, whether in the connection, the timeout or the procedure, reaches
				' the caller. The ByRef outputs then keep their incoming values, because the
				' copy-back steps are skipped.
				Throw ex
			Finally
				' Cleanup is skipped when a transaction was passed, because that connection
				' belongs to the caller and must stay open until it commits or rolls back.
				' Otherwise an open connection on the command is closed whether execution
				' succeeded or threw.
				If transaction Is Nothing Then
					If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "BankTemplates.pr_x_GetSBQBillPurchase - DataSet - MultipleActiveResultSets"

		''' <summary>
		''' Shortest form: uses the default connection string name and no transaction.
		''' </summary>
		Public Shared Function pr_x_GetSBQBillPurchase(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQBillPurchase(Nothing, return_value, return_query, [error], debug, Nothing)
		End Function

		''' <summary>
		''' Runs against the named connection string, outside any transaction.
		''' </summary>
		Public Shared Function pr_x_GetSBQBillPurchase(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet
			Return pr_x_GetSBQBillPurchase(Nothing, return_value, return_query, [error], debug, connectionStringName)
		End Function

		''' <summary>
		''' Joins the caller's transaction. The Database is built from the default name, but the
		''' command itself runs on the transaction's own connection.
		''' </summary>
		Public Shared Function pr_x_GetSBQBillPurchase(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQBillPurchase(transaction, return_value, return_query, [error], debug, Nothing)
		End Function

		Public Shared Function pr_x_GetSBQBillPurchase(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQBillPurchase")
			db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
			' Same 4000-character cap on the returned query text as in the batch template search.
			command.Parameters("@Return_Query").Size = 4000
			db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			command.Parameters("@error").Size = 4000
			If debug.HasValue Then
				db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim returnValue As DataSet

				' The transaction argument decides both the execution path here and the connection
				' cleanup in Finally, so the two must stay in step.
				If transaction Is Nothing Then
					returnValue = db.ExecuteDataSet(command)
				Else
					returnValue = db.ExecuteDataSet(command, transaction)
				End If

				' Same rule as above: a NULL return code leaves return_value unchanged.
				If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(command, "@RETURN_VALUE")
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
					return_query = CStr(db.GetParameterValue(command, "@Return_Query"))
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
					[error] = CStr(db.GetParameterValue(command, "@error"))
				End If


				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' Closing is limited to the no-transaction case, for the same reason as in the
				' batch template search.
				If transaction Is Nothing Then
					If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "BankTemplates.pr_x_GetSBQEcsTransaction - DataSet - MultipleActiveResultSets"

		''' <summary>
		''' The ECS transaction overloads insert p_source ahead of the query and error strings. The
		''' overloads forward arguments by position, so this order must match the full overload
		''' exactly.
		''' </summary>
		Public Shared Function pr_x_GetSBQEcsTransaction(ByRef return_value As Nullable(Of Integer), p_source As String, ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQEcsTransaction(Nothing, return_value, p_source, return_query, [error], debug, Nothing)
		End Function

		Public Shared Function pr_x_GetSBQEcsTransaction(ByRef return_value As Nullable(Of Integer), p_source As String, ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet
			Return pr_x_GetSBQEcsTransaction(Nothing, return_value, p_source, return_query, [error], debug, connectionStringName)
		End Function

		Public Shared Function pr_x_GetSBQEcsTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_source As String, ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQEcsTransaction(transaction, return_value, p_source, return_query, [error], debug, Nothing)
		End Function

		''' <summary>
		''' Full overload for the ECS transaction procedure, with one input string added to the
		''' shared parameter set.
		''' </summary>
		Public Shared Function pr_x_GetSBQEcsTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_source As String, ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQEcsTransaction")
			db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' Only Nothing becomes DBNull. An empty string is sent as an empty varchar, so the
			' procedure can tell an absent source from a blank one.
			If p_source IsNot Nothing Then
				db.AddParameter(command, "@p_source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
			Else
				db.AddParameter(command, "@p_source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			' Size is set after either branch so it applies to both, and at most 500 characters of
			' p_source are sent.
			command.Parameters("@p_source").Size = 500
			db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
			command.Parameters("@Return_Query").Size = 4000
			db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			command.Parameters("@error").Size = 4000
			If debug.HasValue Then
				db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim returnValue As DataSet

				' Identical execute-and-read-back path to the other procedures in this class.
				If transaction Is Nothing Then
					returnValue = db.ExecuteDataSet(command)
				Else
					returnValue = db.ExecuteDataSet(command, transaction)
				End If

				If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(command, "@RETURN_VALUE")
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
					return_query = CStr(db.GetParameterValue(command, "@Return_Query"))
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
					[error] = CStr(db.GetParameterValue(command, "@error"))
				End If


				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "BankTemplates.pr_x_GetSBQManyToManyTransactionSearch - DataSet - MultipleActiveResultSets"

		''' <summary>
		''' Overloads for the many-to-many transaction search, which adds two nullable flags, a
		''' nullable user id and a source string to the shared arguments.
		''' </summary>
		Public Shared Function pr_x_GetSBQManyToManyTransactionSearch(ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, ByRef return_query As String, _
		 ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQManyToManyTransactionSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_source, return_query, [error], debug, Nothing)
		End Function

		Public Shared Function pr_x_GetSBQManyToManyTransactionSearch(ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, ByRef return_query As String, _
		 ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet
			Return pr_x_GetSBQManyToManyTransactionSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_source, return_query, [error], debug, connectionStringName)
		End Function

		Public Shared Function pr_x_GetSBQManyToManyTransactionSearch(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, ByRef return_query As String, _
		 ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQManyToManyTransactionSearch(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_source, return_query, [error], debug, Nothing)
		End Function

		''' <summary>
		''' Full overload for the many-to-many search. Every input is optional, and a missing one
		''' reaches the procedure as NULL.
		''' </summary>
		Public Shared Function pr_x_GetSBQManyToManyTransactionSearch(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, ByRef return_query As String, _
		 ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQManyToManyTransactionSearch")
			db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' Each nullable input follows one rule: HasValue sends the value, otherwise DBNull is
			' sent. For example, p_userid = Nothing gives @p_userId NULL, and p_userid = 42 gives
			' 42.
			If p_userselfauth.HasValue Then
				db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
			Else
				db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If p_passcheck.HasValue Then
				db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
			Else
				db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If p_userid.HasValue Then
				db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
			Else
				db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If p_source IsNot Nothing Then
				db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
			Else
				db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			' Here the source size is 100 rather than the 500 used for the ECS procedure, so a
			' longer source string is cut to its first 100 characters for this search.
			command.Parameters("@p_Source").Size = 100
			db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
			command.Parameters("@return_Query").Size = 4000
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

				If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(command, "@RETURN_VALUE")
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
					return_query = CStr(db.GetParameterValue(command, "@return_Query"))
				End If


				If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
					[error] = CStr(db.GetParameterValue(command, "@error"))
				End If


				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' Only a command that created its own connection is closed, so a caller's
				' transaction can carry on after this search.
				If transaction Is Nothing Then
					If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "BankTemplates.pr_x_GetSBQTransactionAccountNumber - DataSet - MultipleActiveResultSets"

		''' <summary>
		''' The account number lookup takes no return_query. Its only output string is error,
		''' alongside the return code.
		''' </summary>
		Public Shared Function pr_x_GetSBQTransactionAccountNumber(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQTransactionAccountNumber(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)
		End Function

		Public Shared Function pr_x_GetSBQTransactionAccountNumber(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet
			Return pr_x_GetSBQTransactionAccountNumber(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, connectionStringName)
		End Function

		Public Shared Function pr_x_GetSBQTransactionAccountNumber(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQTransactionAccountNumber(transaction, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)
		End Function

		''' <summary>
		''' Full overload for the account number lookup. The head id and account id are each sent as
		''' NULL when they have no value.
		''' </summary>
		Public Shared Function pr_x_GetSBQTransactionAccountNumber(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQTransactionAccountNumber")
			db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			If p_accountheadid.HasValue Then
				db.AddParameter(command, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
			Else
				db.AddParameter(command, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If p_accountid.HasValue Then
				db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
			Else
				db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' This procedure declares just one output string, so only return_value and error are
			' ever written back to the caller.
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

				' The transaction choice works as in the other procedures: the caller's
				' transaction is used when given, otherwise the data block's own connection.
				If transaction Is Nothing Then
					returnValue = db.ExecuteDataSet(command)
				Else
					returnValue = db.ExecuteDataSet(command, transaction)
				End If

				If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(command, "@RETURN_VALUE")
				End If


				' No query text is read back here, because @return_Query is never added to this
				' command.
				If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
					[error] = CStr(db.GetParameterValue(command, "@error"))
				End If


				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "BankTemplates.pr_x_GetSBQTransactionSearch - DataSet - MultipleActiveResultSets"

		''' <summary>
		''' Transaction search overloads add a description, a source id and a source string to the
		''' many-to-many argument set. Each one forwards to the overload that takes both transaction
		''' and connectionStringName, passing Nothing for whichever it lacks.
		''' </summary>
		Public Shared Function pr_x_GetSBQTransactionSearch(ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_transactiondesc As String, p_transactionsourceid As String, p_source As String, _
		 ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQTransactionSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
		End Function

		''' <summary>
		''' Named connection string, no transaction. Argument order is kept identical to the other
		''' forms so the positional forwarding lines up.
		''' </summary>
		Public Shared Function pr_x_GetSBQTransactionSearch(ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_transactiondesc As String, p_transactionsourceid As String, p_source As String, _
		 ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), _
		 connectionStringName As String) As DataSet
			Return pr_x_GetSBQTransactionSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, connectionStringName)
		End Function

		''' <summary>
		''' Joins the caller's transaction and uses the default connection string name, just as the
		''' transaction-only forms of the other procedures do.
		''' </summary>
		Public Shared Function pr_x_GetSBQTransactionSearch(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_transactiondesc As String, p_transactionsourceid As String, p_source As String, _
		 ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_GetSBQTransactionSearch(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
		End Function

#End Region


#End Region

	End Class
