' Wraps several stored procedures behind shared functions that build a command, bind the caller's
' values as parameters, run it into a DataSet and copy returned values back into the caller's
' ByRef arguments. For each procedure, the shorter overloads only fill in defaults and forward to
' the longest one, which takes an optional DbTransaction and an optional connection string name.
' That full overload gets a Database from DatabaseFactory, adds parameters with missing inputs
' sent as DBNull, applies the configured command timeout, executes, and reads back the return
' value and any InputOutput strings. It closes the connection itself only when no transaction was
' supplied, and no state is kept between calls.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region " Public Methods "

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetRealisedBillTransactionDetails'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetRealisedBillTransactionDetails"/>
	Public Overloads Shared Function pr_x_GetRealisedBillTransactionDetails(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_billcollectionid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Forwards with a Nothing connection string name, so the full overload below falls back to
		' ConfigManager.ConnectionStringName; the transaction, including Nothing, passes through
		' unchanged.
		Return pr_x_GetRealisedBillTransactionDetails(transaction, return_value, p_billcollectionid, p_accountid, debug, Nothing)
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetRealisedBillTransactionDetails'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetRealisedBillTransactionDetails"/>
	Public Overloads Shared Function pr_x_GetRealisedBillTransactionDetails(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_billcollectionid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		Dim db As Database
		' A null or an empty name both select the configured default, so passing "" behaves
		' exactly like passing Nothing; only a non-empty name goes straight to CreateDatabase.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command text is the procedure name alone; GetStoredProcCommand makes it a stored
		' procedure call, and the parameters below are attached to it by name.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetRealisedBillTransactionDetails")

		' Bound with ParameterDirection.ReturnValue, so whatever the procedure RETURNs can be read
		' from this parameter after execution; the incoming return_value is only the parameter's
		' starting value.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each optional input follows one pattern: a Nullable without a value is sent as
		' DBNull.Value, so the procedure receives SQL NULL. For example, p_billcollectionid =
		' Nothing binds @p_BillCollectionId to NULL, while 42 binds 42.
		If p_billcollectionid IsNot Nothing Then
			db.AddParameter(command, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
		Else
			db.AddParameter(command, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_accountid IsNot Nothing Then
			db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' @debug follows the same null-to-DBNull rule, so leaving it Nothing sends NULL rather
		' than False.
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The timeout is read from ConfigManager on each call, so every full overload in this
			' class picks up the same configured value.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnDataSet As DataSet
			' Without a transaction, ExecuteDataSet runs the command on a connection of its own.
			' With one, the command runs on the transaction's connection, so its work commits or
			' rolls back together with the caller's other statements.
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(command)
			Else
				returnDataSet = db.ExecuteDataSet(command, transaction)
			End If

			' Output values are read only after ExecuteDataSet has filled the DataSet. A NULL
			' return leaves the caller's return_value as it was passed in, so a caller that reuses
			' the variable can still see its old value.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			' The DataSet holds the result sets the procedure produced; by this point the ByRef
			' argument has already been updated.
			Return returnDataSet
		Catch exception As Exception
			Throw exception
		Finally
			' Only a call without a transaction closes the connection here. When the caller passed
			' a transaction, the connection stays open because the transaction still depends on
			' it, and the caller stays responsible for both.
			If transaction Is Nothing Then
				' The Nothing check covers a failure inside the Try that happens before the
				' command has a connection, so the Finally block does not throw over the original
				' exception.
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferSearch'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferSearch"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferSearch(
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' The shortest overload passes Nothing for both the transaction and the connection string
		' name, so the procedure runs on its own connection against the configured default
		' database.
		Return pr_x_GetSBQAgentDepositTransferSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferSearch'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferSearch"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferSearch(
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		' Runs outside any transaction but against the named connection string; a null or empty
		' name still falls back to the configured default.
		Return pr_x_GetSBQAgentDepositTransferSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferSearch'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferSearch"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferSearch(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Keeps the caller's transaction and passes Nothing for the name, so the full overload
		' uses the configured default connection string.
		Return pr_x_GetSBQAgentDepositTransferSearch(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferSearch'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferSearch"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferSearch(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Follows the same build, execute and read-back sequence as the bill transaction details
		' call, plus three length-limited AnsiString inputs and two InputOutput strings.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQAgentDepositTransferSearch")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Boolean and Int32 inputs send DBNull when the Nullable has no value; for example,
		' p_passcheck = Nothing binds @p_passCheck to NULL, not False.
		If p_userselfauth IsNot Nothing Then
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
		Else
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_passcheck IsNot Nothing Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_userid IsNot Nothing Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' String inputs use the same rule: only a Nothing reference is turned into NULL, and any
		' other string is sent as given.
		If p_transactiondesc IsNot Nothing Then
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
		Else
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Size is set after AddParameter, on whichever parameter the branch above created. Both
		' branches use the same name, so this lookup finds it in either case. The declared length
		' here is 200.
		command.Parameters("@p_TransactionDesc").Size = 200

		If p_transactionsourceid IsNot Nothing Then
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Declared length 500, set the same way no matter which branch added the parameter.
		command.Parameters("@p_TransactionSourceId").Size = 500

		If p_source IsNot Nothing Then
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The 200, 500 and 100 lengths are fixed in this code rather than taken from the input
		' values.
		command.Parameters("@p_Source").Size = 100

		' @return_Query is InputOutput, so the caller's current return_query is sent in and the
		' procedure may replace it. Unlike the inputs above, its value is passed as it is, with no
		' Nothing-to-DBNull branch.
		db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		' An InputOutput string needs a declared length so the provider can hold the returned
		' text; 4000 characters is the most that can come back through this parameter.
		command.Parameters("@return_Query").Size = 4000

		' @error works like @return_Query: it is sent in from the caller, declared 4000 long, and
		' copied back after execution when it is not NULL.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000

		' @debug is added last, after the two InputOutput strings, with the same null-to-DBNull
		' handling as the other optional inputs.
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The command timeout is applied inside the Try, immediately before execution, with
			' the same configured value as every other full overload.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnDataSet As DataSet
			' A Nothing transaction lets the Database manage the connection; a supplied one ties
			' execution to the caller's connection and transaction.
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(command)
			Else
				returnDataSet = db.ExecuteDataSet(command, transaction)
			End If

			' Each of the three ByRef outputs is copied back separately; a NULL from the procedure
			' leaves that argument at whatever the caller passed in.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			' For example, if the procedure sets @return_Query but leaves @error NULL,
			' return_query receives the new text while [error] keeps its incoming value.
			If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
				return_query = CType(db.GetParameterValue(command, "@return_Query"), System.String)
			End If

			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), System.String)
			End If

			' The caller gets the DataSet after all three ByRef arguments have been updated.
			Return returnDataSet
		Catch exception As Exception
			Throw exception
		Finally
			' As in the other full overloads, a connection is closed only when this call ran
			' without a caller-supplied transaction.
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferTransaction1Search'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferTransaction1Search"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferTransaction1Search(
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Passes Nothing for both the transaction and the connection string name, then forwards
		' the same argument list that the agent deposit transfer search takes.
		Return pr_x_GetSBQAgentDepositTransferTransaction1Search(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferTransaction1Search'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferTransaction1Search"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferTransaction1Search(
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		' Runs without a transaction against the named connection string, or against the
		' configured default when the name is null or empty.
		Return pr_x_GetSBQAgentDepositTransferTransaction1Search(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferTransaction1Search'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferTransaction1Search"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferTransaction1Search(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Keeps the caller's transaction and leaves the connection string name as Nothing, so the
		' configured default is used.
		Return pr_x_GetSBQAgentDepositTransferTransaction1Search(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQAgentDepositTransferTransaction1Search'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQAgentDepositTransferTransaction1Search"/>
	Public Shared Function pr_x_GetSBQAgentDepositTransferTransaction1Search(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The parameters, sizes and output handling here match
		' pr_x_GetSBQAgentDepositTransferSearch one for one; only the procedure name differs.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQAgentDepositTransferTransaction1Search")

		' Bound as ReturnValue, so the procedure's RETURN status is read from this parameter after
		' execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_userselfauth IsNot Nothing Then
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
		Else
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_passcheck IsNot Nothing Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_userid IsNot Nothing Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' A Nothing description is sent as NULL; any other string goes as given and is then
		' declared 200 long.
		If p_transactiondesc IsNot Nothing Then
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
		Else
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_TransactionDesc").Size = 200

		If p_transactionsourceid IsNot Nothing Then
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_TransactionSourceId").Size = 500

		If p_source IsNot Nothing Then
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_Source").Size = 100

		' InputOutput with length 4000: the caller's return_query goes in, and a non-NULL result
		' comes back after execution.
		db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		command.Parameters("@return_Query").Size = 4000

		' @error is handled like @return_Query, with the same 4000 length and the same copy-back
		' only when not NULL.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000

		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The command timeout is taken from ConfigManager inside the Try, just before the
			' command runs.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnDataSet As DataSet
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(command)
			Else
				returnDataSet = db.ExecuteDataSet(command, transaction)
			End If

			' NULL outputs leave the matching ByRef argument unchanged; non-NULL values overwrite
			' it, whatever the caller passed in.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
				return_query = CType(db.GetParameterValue(command, "@return_Query"), System.String)
			End If

			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), System.String)
			End If

			Return returnDataSet
		Catch exception As Exception
			Throw exception
		Finally
			' The connection is closed here only for calls without a caller-supplied transaction,
			' so a transaction passed in keeps its connection open.
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionSearch'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionSearch(
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Forwards with Nothing for both the transaction and the connection string name; this
		' procedure takes no transaction description or source id inputs.
		Return pr_x_GetSBQBatchTransactionSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_source, return_query, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionSearch'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionSearch(
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		' Runs outside a transaction against the named connection string, falling back to the
		' configured default when the name is null or empty.
		Return pr_x_GetSBQBatchTransactionSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_source, return_query, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionSearch'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionSearch(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Keeps the caller's transaction and lets the full overload choose the configured default
		' connection string.
		Return pr_x_GetSBQBatchTransactionSearch(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_source, return_query, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionSearch'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionSearch(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Takes the agent search inputs minus @p_TransactionDesc and @p_TransactionSourceId. The
		' rest, including the 100-long @p_Source and the two 4000-long InputOutput strings, is
		' built the same way.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQBatchTransactionSearch")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_userselfauth IsNot Nothing Then
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
		Else
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_passcheck IsNot Nothing Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_userid IsNot Nothing Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Only a Nothing reference becomes NULL; the declared length of 100 is applied afterwards
		' in both cases.
		If p_source IsNot Nothing Then
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_Source").Size = 100

		' The caller's return_query is sent in as the starting value, and the procedure may
		' replace it.
		db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		command.Parameters("@return_Query").Size = 4000

		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000

		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Everything from here on matches the other full overloads: the configured timeout,
		' execution with or without the transaction, then copying back the outputs.
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnDataSet As DataSet
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(command)
			Else
				returnDataSet = db.ExecuteDataSet(command, transaction)
			End If

			' A NULL return status leaves return_value as the caller passed it.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
			End If

			If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
				return_query = CType(db.GetParameterValue(command, "@return_Query"), System.String)
			End If

			' As with return_query, [error] is overwritten only when the procedure leaves @error
			' non-NULL.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), System.String)
			End If

			Return returnDataSet
		Catch exception As Exception
			Throw exception
		Finally
			' No transaction means this call owns the connection, so it closes it here. With a
			' transaction, the connection is left open for the caller.
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionTemplateSearch'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionTemplateSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionTemplateSearch(
		ByRef return_value As Nullable(Of Int32), _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Only the return value, the two InputOutput strings and @debug are passed; both the
		' transaction and the connection string name default to Nothing before forwarding.
		Return pr_x_GetSBQBatchTransactionTemplateSearch(Nothing, return_value, return_query, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionTemplateSearch'.
	''' </summary>
	''' <param name="connectionStringName">Database connectionstring name. This name should match with the connectionstring name in the application configuration file.</param>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionTemplateSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionTemplateSearch(
		ByRef return_value As Nullable(Of Int32), _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	)	As DataSet
		' Runs without a transaction against the named connection string; a null or empty name
		' selects the configured default.
		Return pr_x_GetSBQBatchTransactionTemplateSearch(Nothing, return_value, return_query, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Executes the stored procedure 'pr_x_GetSBQBatchTransactionTemplateSearch'.
	''' </summary>
	''' <returns>The DataSet returned by the SP.</returns>
	''' <seealso cref="pr_x_GetSBQBatchTransactionTemplateSearch"/>
	Public Shared Function pr_x_GetSBQBatchTransactionTemplateSearch(
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	)	As DataSet
		' Keeps the caller's transaction and passes Nothing as the connection string name, so the
		' configured default database is used.
		Return pr_x_GetSBQBatchTransactionTemplateSearch(transaction, return_value, return_query, [error], debug, Nothing)
	End Function

#End Region

End Class
