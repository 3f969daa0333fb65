' Runs a set of named stored procedures and returns each one's result sets as a DataSet. The
' shorter overloads fill in Nothing for the transaction, the connection-string name, or both, and
' then forward to the full form. The full form picks the database and builds a command with typed
' parameters. It runs the command either alone or inside the caller's transaction, then copies the
' return code and @error text back through ByRef arguments. No state is kept between calls: each
' call creates its own Database and command, and reads the default connection name and timeout
' from ConfigManager.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckDuplicateCriteriaName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckDuplicateCriteriaName(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), firstledger As [String], firsttransactiontypeid As System.Nullable(Of [Int32]), secondledger As [String], secondtransactiontypeid As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Runs pr_re_CheckDuplicateCriteriaName with two ledger and transaction-type pairs and
		' returns its result sets. The procedure's return code and @error text reach the ByRef
		' arguments only when execution succeeds and the returned value is not DBNull.
		Dim db As Database

		' Nothing and an empty string both select the default name from ConfigManager, so "" can
		' never address a connection by that name; any other value is handed to DatabaseFactory as
		' given.
		If String.IsNullOrEmpty(connectionStringName) Then

			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		' GetStoredProcCommand marks the command as a stored procedure call, so the text is
		' treated as a procedure name rather than as SQL to parse; the parameters added below are
		' then bound by name.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_CheckDuplicateCriteriaName")
		' With ReturnValue direction, the value in return_value is not sent to the procedure; this
		' slot only receives the integer the procedure returns, which is read back after
		' execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing ledger is turned into DBNull because a parameter whose value is a null
		' reference counts as not supplied, while DBNull is sent as SQL NULL; AnsiString sends the
		' text as non-Unicode.
		If (Not firstledger Is Nothing) Then
			db.AddParameter(dbCommand, "@FirstLedger", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, firstledger)
		Else
			db.AddParameter(dbCommand, "@FirstLedger", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The width can only be set after AddParameter, because Parameters("@FirstLedger") looks
		' the parameter up by name and it must already exist; @SecondLedger gets the same width of
		' 50 below.
		dbCommand.Parameters("@FirstLedger").Size = 50
		' An empty Nullable becomes DBNull; when HasValue is true, the boxed Nullable becomes a
		' plain boxed Int32, so a value of 7 is sent as 7.
		If firsttransactiontypeid.HasValue Then
			db.AddParameter(dbCommand, "@FirstTransactionTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, firsttransactiontypeid)
		Else
			db.AddParameter(dbCommand, "@FirstTransactionTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (Not secondledger Is Nothing) Then
			db.AddParameter(dbCommand, "@SecondLedger", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, secondledger)
		Else
			db.AddParameter(dbCommand, "@SecondLedger", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		dbCommand.Parameters("@SecondLedger").Size = 50
		If secondtransactiontypeid.HasValue Then
			db.AddParameter(dbCommand, "@SecondTransactionTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, secondtransactiontypeid)
		Else
			db.AddParameter(dbCommand, "@SecondTransactionTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput, so whatever text the caller already holds in [error] is sent in,
		' and the procedure may overwrite it.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' This 4000-character size covers both the text sent in and the message the procedure
		' writes back.
		dbCommand.Parameters("@error").Size = 4000
		' debug follows the same rule as the Nullable integers: True or False is sent as a
		' Boolean, and an empty Nullable is sent as DBNull.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Dim retValue As DataSet

		Try
			' The timeout comes from configuration and is set before execution; every procedure in
			' this class uses the same value.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' With no transaction, ExecuteDataSet obtains and manages its own connection; with a
			' transaction, the command runs on that transaction's connection and its work commits
			' or rolls back with the rest of the caller's work.
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Return and output values are only filled in after ExecuteDataSet completes, which is
			' why they are read here. A DBNull result leaves the ByRef argument holding whatever
			' it held before the call.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				' CType unboxes the returned Int32, so a procedure ending in RETURN 1 leaves
				' return_value set to 1.
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), [String])
			End If
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was given, so a caller-owned
			' transaction can keep using its connection across several calls; committing, rolling
			' back and closing that connection stay with the caller.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function



	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckDuplicateMatchCriteria
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckDuplicateMatchCriteria(ByRef return_value As System.Nullable(Of [Int32]), processtypeid As System.Nullable(Of [Int32]), displaymsg As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' This is the shortest overload: no transaction and no connection name, so the
		' ConfigManager default is used. The ByRef arguments are passed on ByRef, so the return
		' code and @error text flow back to this caller.
		Return SqlStoredProcedureExecutor.pr_re_CheckDuplicateMatchCriteria(Nothing, return_value, processtypeid, displaymsg, [error], debug, Nothing)
	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckDuplicateMatchCriteria
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckDuplicateMatchCriteria(ByRef return_value As System.Nullable(Of [Int32]), processtypeid As System.Nullable(Of [Int32]), displaymsg As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Uses the caller's connection name and no transaction; Nothing or "" here still falls
		' back to the default name.
		Return SqlStoredProcedureExecutor.pr_re_CheckDuplicateMatchCriteria(Nothing, return_value, processtypeid, displaymsg, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckDuplicateMatchCriteria
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckDuplicateMatchCriteria(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), processtypeid As System.Nullable(Of [Int32]), displaymsg As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Runs inside the given transaction on the default connection; passing Nothing as the
		' transaction gives the same result as the first overload.
		Return SqlStoredProcedureExecutor.pr_re_CheckDuplicateMatchCriteria(transaction, return_value, processtypeid, displaymsg, [error], debug, Nothing)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckDuplicateMatchCriteria
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckDuplicateMatchCriteria(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), processtypeid As System.Nullable(Of [Int32]), displaymsg As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' This full form is where the other pr_re_CheckDuplicateMatchCriteria overloads end up. It
		' follows the same steps as pr_re_CheckDuplicateCriteriaName, but the inputs are a process
		' type id and a display message.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then

			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_CheckDuplicateMatchCriteria")
		' Only the procedure's return code fills this slot; the incoming return_value is not sent
		' to the procedure.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Without a value, processtypeid is sent as DBNull, so the procedure sees NULL rather than
		' a missing parameter.
		If processtypeid.HasValue Then
			db.AddParameter(dbCommand, "@processtypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, processtypeid)
		Else
			db.AddParameter(dbCommand, "@processtypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' As with the ledgers, a Nothing message is sent as DBNull, while an empty string "" is
		' sent as an empty string.
		If (Not displaymsg Is Nothing) Then
			db.AddParameter(dbCommand, "@displayMsg", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, displaymsg)
		Else
			db.AddParameter(dbCommand, "@displayMsg", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @displayMsg is declared 300 characters wide, unlike the 50-character ledgers and the
		' 4000-character @error and @BankName.
		dbCommand.Parameters("@displayMsg").Size = 300
		' The caller's current [error] text goes in with the call; if the procedure leaves @error
		' NULL, the caller's text comes back unchanged.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Dim retValue As DataSet

		Try
			' The timeout is applied before either execution branch, so it covers both the
			' standalone case and the transactional case.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Both outputs are read only after the DataSet has been filled, in the same order as
			' in the other procedures.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), [String])
			End If
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' When a transaction is given, its connection is left open for the caller.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckUserEnter
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckUserEnter(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' For example, pr_re_CheckUserEnter(rv, err, True) forwards with no transaction and a
		' Nothing connection name, so the ConfigManager default is used. If the procedure returns
		' 0 and leaves @error NULL, rv becomes 0 and err keeps its earlier text.
		Return SqlStoredProcedureExecutor.pr_re_CheckUserEnter(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckUserEnter
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckUserEnter(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Forwards the caller's connection name with no transaction.
		Return SqlStoredProcedureExecutor.pr_re_CheckUserEnter(Nothing, return_value, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckUserEnter
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckUserEnter(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Forwards the caller's transaction and selects the default connection name.
		Return SqlStoredProcedureExecutor.pr_re_CheckUserEnter(transaction, return_value, [error], debug, Nothing)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_CheckUserEnter
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_CheckUserEnter(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' pr_re_CheckUserEnter takes no business inputs; the command carries only the return code,
		' @error and @debug, and the result sets come back in the DataSet.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then

			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_CheckUserEnter")
		' This parameter is filled only on return; what the caller passes in here has no effect on
		' the procedure.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		' Passing Nothing for debug sends NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Dim retValue As DataSet

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction, the command runs on a connection of its own.
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), [String])
			End If
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' Cleanup is skipped for a transaction's connection.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetAccountNumberWithBalanceAmount
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetAccountNumberWithBalanceAmount(ByRef return_value As System.Nullable(Of [Int32]), bankname As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Default connection, no transaction; bankname is passed through unchanged.
		Return SqlStoredProcedureExecutor.pr_re_GetAccountNumberWithBalanceAmount(Nothing, return_value, bankname, [error], debug, Nothing)
	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetAccountNumberWithBalanceAmount
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetAccountNumberWithBalanceAmount(ByRef return_value As System.Nullable(Of [Int32]), bankname As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Same call as above, but the caller's connection name is used.
		Return SqlStoredProcedureExecutor.pr_re_GetAccountNumberWithBalanceAmount(Nothing, return_value, bankname, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetAccountNumberWithBalanceAmount
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetAccountNumberWithBalanceAmount(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), bankname As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Same call as above, but run inside the caller's transaction.
		Return SqlStoredProcedureExecutor.pr_re_GetAccountNumberWithBalanceAmount(transaction, return_value, bankname, [error], debug, Nothing)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetAccountNumberWithBalanceAmount
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetAccountNumberWithBalanceAmount(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), bankname As [String], ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' The full form for pr_re_GetAccountNumberWithBalanceAmount takes a bank name as its only
		' business input; the other steps match the rest of the class.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then

			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetAccountNumberWithBalanceAmount")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing bankname becomes DBNull; otherwise the text is sent as non-Unicode.
		If (Not bankname Is Nothing) Then
			db.AddParameter(dbCommand, "@BankName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, bankname)
		Else
			db.AddParameter(dbCommand, "@BankName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @BankName gets the same 4000-character width as @error.
		dbCommand.Parameters("@BankName").Size = 4000
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Dim retValue As DataSet

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' A DBNull return code leaves return_value as the caller supplied it, which may be an
			' empty Nullable.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), [String])
			End If
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when the call opened its own.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function




	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankAccountInFormation
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankAccountInFormation(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Default connection, no transaction; pr_re_GetBankAccountInFormation takes no business
		' inputs.
		Return SqlStoredProcedureExecutor.pr_re_GetBankAccountInFormation(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankAccountInFormation
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankAccountInFormation(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Same call, using the caller's connection name.
		Return SqlStoredProcedureExecutor.pr_re_GetBankAccountInFormation(Nothing, return_value, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankAccountInFormation
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankAccountInFormation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Same call, inside the caller's transaction.
		Return SqlStoredProcedureExecutor.pr_re_GetBankAccountInFormation(transaction, return_value, [error], debug, Nothing)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankAccountInFormation
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankAccountInFormation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' This full form builds a command with only the return code, @error and @debug parameters,
		' then runs it like the others.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then

			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetBankAccountInFormation")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' @error is sent in and read back only if the procedure returns a non-NULL value.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Dim retValue As DataSet

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Execution branches on whether a transaction was supplied.
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), [String])
			End If
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' A transaction's connection stays open after the call.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankName(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Default connection, no transaction.
		Return SqlStoredProcedureExecutor.pr_re_GetBankName(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankName(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Same call, using the caller's connection name.
		Return SqlStoredProcedureExecutor.pr_re_GetBankName(Nothing, return_value, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankName(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Same call, inside the caller's transaction.
		Return SqlStoredProcedureExecutor.pr_re_GetBankName(transaction, return_value, [error], debug, Nothing)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBankName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBankName(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' pr_re_GetBankName sends only the return-code, @error and @debug parameters and returns
		' the procedure's result sets.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then

			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_re_GetBankName")
		' The return code is captured after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		' An empty debug is sent as NULL.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Dim retValue As DataSet

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If (transaction Is Nothing) Then
				retValue = db.ExecuteDataSet(dbCommand)
			Else
				retValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Outputs are copied back only after the DataSet is filled.
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
			End If
			If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), [String])
			End If
			Return retValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only for a non-transactional call.
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBranchName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBranchName(ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Forwards with no transaction and no connection name; accountid and the ByRef outputs are
		' passed on unchanged.
		Return SqlStoredProcedureExecutor.pr_re_GetBranchName(Nothing, return_value, accountid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBranchName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBranchName(ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' Forwards the caller's connection name with no transaction.
		Return SqlStoredProcedureExecutor.pr_re_GetBranchName(Nothing, return_value, accountid, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' This DALC method executes the stored procedure pr_re_GetBranchName
	''' </summary>
	''' <returns>DataSet</returns>
	Public Shared Function pr_re_GetBranchName(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As DataSet
		' Forwards the caller's transaction with no connection name, so the ConfigManager default
		' is used.
		Return SqlStoredProcedureExecutor.pr_re_GetBranchName(transaction, return_value, accountid, [error], debug, Nothing)
	End Function


End Class
