' Wraps a set of stored procedures as shared functions. Each one builds a command, binds its
' arguments, runs it and returns every result set as a DataSet. For each procedure, the shorter
' overloads fill in Nothing for the transaction, the connection string name or both, then forward
' to the longest overload, which does all the work. That overload picks a configured Database,
' adds the return-value parameter, sends each empty nullable argument as SQL NULL, and runs with
' or without the caller's transaction. It then copies the return code and, where present, @error
' back into the ByRef arguments, and closes the connection only if it opened it. The only shared
' state is the default connection name and command timeout read from ConfigManager on every call.
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

		''' <summary>
		''' Runs pr_x_GetBatchTransactionTemplateDetails and returns its result sets. return_value
		''' and [error] are ByRef so the procedure's return code and error text reach the caller
		''' after the call. Pass a transaction to run on that transaction's connection, or Nothing
		''' to let the library supply its own connection; an empty or Nothing connectionStringName
		''' falls back to the configured default.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBatchTransactionTemplateDetails](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal batchtemplateid As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
			Dim db As Database
			' IsNullOrEmpty treats Nothing and "" alike, so both select
			' ConfigManager.ConnectionStringName; only a non-empty name picks a different
			' configured connection.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' GetStoredProcCommand sets the command type to stored procedure, so the string is the
			' procedure name rather than SQL text, and every parameter added below must match one
			' the procedure declares.
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBatchTransactionTemplateDetails")

			' A ReturnValue parameter only receives the procedure's RETURN code; the incoming
			' return_value is not sent to the server and is replaced after execution unless the
			' result is DBNull.
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

			' A Nullable without a value boxes to Nothing, so this test picks the branch; it is
			' then sent as DBNull.Value so the procedure receives SQL NULL rather than a parameter
			' with no value set. For example batchtemplateid = Nothing sends @batchTemplateId =
			' NULL, while 7 sends 7.
			If (Not (batchtemplateid) Is Nothing) Then
				db.AddParameter(dbCommand, "@batchTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, batchtemplateid)
			Else
				db.AddParameter(dbCommand, "@batchTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If (Not (transactiontype) Is Nothing) Then
				db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype)
			Else
				db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' @error travels both ways: the caller's current text is sent in, and whatever the
			' procedure leaves in it is copied back into [error] after execution.
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			' A variable-length output parameter needs an explicit size so the provider can hold
			' the returned text; 4000 characters is the longest message that can come back through
			' [error].
			dbCommand.Parameters("@error").Size = 4000

			' Nothing sends NULL for @debug; what NULL means is left to the procedure.
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				' The timeout is read from ConfigManager on every call and applied before
				' execution; a query that runs longer raises an exception that leaves through the
				' Catch below.
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
				Dim toReturn As DataSet
				' Without a transaction the library supplies a connection for this one call. With
				' a transaction, the command runs on that transaction's connection and becomes
				' part of its work.
				If transaction Is Nothing Then
					toReturn = db.ExecuteDataSet(dbCommand)
				Else
					toReturn = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' Output values are read only after ExecuteDataSet, because the provider fills
				' them once every result set has been consumed. If the procedure returns DBNull,
				' the caller's original return_value is left untouched.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Int32))
				End If

				' Same guard for [error]: if the procedure leaves @error NULL, [error] keeps what
				' it was called with. For example a caller passing "x" gets "x" back, and one
				' passing Nothing gets Nothing.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If	

				' The DataSet holds one table per result set the procedure produced, in order, and
				' may hold none.
				Return toReturn
			Catch ex As Exception
				' Any failure, such as a timeout or a server error, leaves by this rethrow before
				' the ByRef arguments are written, so they keep their incoming values.
				Throw ex
			Finally
				' The connection is closed only when no caller transaction was given. Under a
				' transaction it must stay open so later commands and the commit or rollback can
				' still use it.
				If transaction Is Nothing Then
					' Connection can be Nothing if the failure came before a connection was
					' attached, and it may already be closed, so both are checked before Close is
					' called.
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Forwards with no transaction and the default connection name. return_value is passed
		''' ByRef down the chain, so the value written by the full overload reaches this caller.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBillNumberList](ByRef return_value As Nullable(Of Int32), ByVal p_source As String, ByVal p_userid As Nullable(Of Int32), ByVal p_billno As Nullable(Of Int32), ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBillNumberList(Nothing, return_value,p_source,p_userid,p_billno,debug, Nothing)
		End Function

	''' <summary>
	''' Same as the overload above, but with an explicit connection name; Nothing or "" still
	''' selects the default.
	''' </summary>
	Public Overloads Shared Function [pr_x_GetBillNumberList](ByRef return_value As Nullable(Of Int32), ByVal p_source As String, ByVal p_userid As Nullable(Of Int32), ByVal p_billno As Nullable(Of Int32), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_GetBillNumberList(Nothing, return_value,p_source,p_userid,p_billno,debug, connectionStringName)
	End Function
		''' <summary>
		''' Runs inside the caller's transaction with the default connection name; the connection
		''' stays open afterwards because the transaction owns it.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBillNumberList](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_source As String, ByVal p_userid As Nullable(Of Int32), ByVal p_billno As Nullable(Of Int32), ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBillNumberList(transaction, return_value,p_source,p_userid,p_billno,debug, Nothing)
		End Function

	Public Overloads Shared Function [pr_x_GetBillNumberList](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_source As String, ByVal p_userid As Nullable(Of Int32), ByVal p_billno As Nullable(Of Int32), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBillNumberList")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

			' p_source is a plain String, so Nothing is tested directly and sent as NULL. An empty
			' string is not Nothing and is sent as an empty value, not NULL.
			If (Not (p_source) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
			Else
				db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			' Size 20 bounds the AnsiString input, so a longer p_source is sent cut to its first
			' 20 characters; a 25-character value loses its last 5.
			dbCommand.Parameters("@p_Source").Size = 20

			If (Not (p_userid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
			Else
				db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' p_userid and p_billno are mapped to NULL independently, so either filter can be left
			' out while the other is set.
			If (Not (p_billno) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_BillNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billno)
			Else
				db.AddParameter(dbCommand, "@p_BillNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' Execution and cleanup follow the same pattern as the other full overloads: timeout,
			' optional transaction, output copy, then close only if no transaction was given.
			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
				Dim toReturn As DataSet
				If transaction Is Nothing Then
					toReturn = db.ExecuteDataSet(dbCommand)
				Else
					toReturn = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' Only @RETURN_VALUE is copied back here; a DBNull result leaves return_value as
				' the caller passed it.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Int32))
				End If
				Return toReturn
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method supplied it; a caller's
				' transaction keeps its connection open.
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Forwards with no transaction and the default connection. Both return_value and [error]
		''' stay ByRef through the chain, so the procedure's outputs reach this caller.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntry](ByRef return_value As Nullable(Of Int32), ByVal p_transactionid As Nullable(Of Int32), ByVal p_contratransactionid As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBillPurchaseVoucherEntry(Nothing, return_value,p_transactionid,p_contratransactionid,[error],debug, Nothing)
		End Function

	''' <summary>
	''' Explicit connection name, no transaction; Nothing or "" falls back to the default name.
	''' </summary>
	Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntry](ByRef return_value As Nullable(Of Int32), ByVal p_transactionid As Nullable(Of Int32), ByVal p_contratransactionid As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_GetBillPurchaseVoucherEntry(Nothing, return_value,p_transactionid,p_contratransactionid,[error],debug, connectionStringName)
	End Function
		''' <summary>
		''' Runs in the caller's transaction with the default connection name.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntry](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactionid As Nullable(Of Int32), ByVal p_contratransactionid As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBillPurchaseVoucherEntry(transaction, return_value,p_transactionid,p_contratransactionid,[error],debug, Nothing)
		End Function

	Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntry](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactionid As Nullable(Of Int32), ByVal p_contratransactionid As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBillPurchaseVoucherEntry")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

			If (Not (p_transactionid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_Transactionid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionid)
			Else
				db.AddParameter(dbCommand, "@p_Transactionid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' Each id is mapped to NULL on its own, so one may be NULL while the other carries a
			' value.
			If (Not (p_contratransactionid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_ContraTransactionid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_contratransactionid)
			Else
				db.AddParameter(dbCommand, "@p_ContraTransactionid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' Same in-and-out @error as the other procedures: incoming text is sent, and a
			' non-NULL result overwrites [error].
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000

			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
				Dim toReturn As DataSet
				If transaction Is Nothing Then
					toReturn = db.ExecuteDataSet(dbCommand)
				Else
					toReturn = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' Outputs are read after the DataSet is filled, when the provider has set them.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Int32))
				End If

				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If	

				Return toReturn
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is left open under a caller's transaction and closed otherwise.
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Forwards to the full form with no transaction and the default connection; all outputs
		''' come back through the ByRef arguments.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntryDisplay](ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_amount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBillPurchaseVoucherEntryDisplay(Nothing, return_value,p_accountheadid,p_amount,p_transactiontype,[error],debug, Nothing)
		End Function

	Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntryDisplay](ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_amount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_GetBillPurchaseVoucherEntryDisplay(Nothing, return_value,p_accountheadid,p_amount,p_transactiontype,[error],debug, connectionStringName)
	End Function
		Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntryDisplay](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_amount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBillPurchaseVoucherEntryDisplay(transaction, return_value,p_accountheadid,p_amount,p_transactiontype,[error],debug, Nothing)
		End Function

	''' <summary>
	''' Full form for pr_x_GetBillPurchaseVoucherEntryDisplay. It binds an account head id, an
	''' amount and a transaction type, each of which may be NULL.
	''' </summary>
	Public Overloads Shared Function [pr_x_GetBillPurchaseVoucherEntryDisplay](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_amount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBillPurchaseVoucherEntryDisplay")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

			If (Not (p_accountheadid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
			Else
				db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If (Not (p_amount) Is Nothing) Then
				' DbType.Currency maps to SQL Server money, which keeps four decimal places, so
				' finer fractions in p_amount are not preserved on the way in.
				db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
			Else
				db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' The transaction type goes in as a plain Int32; an empty Nullable goes in as NULL.
			If (Not (p_transactiontype) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
			Else
				db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000

			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
				Dim toReturn As DataSet
				If transaction Is Nothing Then
					toReturn = db.ExecuteDataSet(dbCommand)
				Else
					toReturn = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' A DBNull return code leaves return_value unchanged; any other value replaces it.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Int32))
				End If

				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If	

				Return toReturn
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no caller transaction was given.
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		Public Overloads Shared Function [pr_x_GetBookBalATSetting](ByRef return_value As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBookBalATSetting(Nothing, return_value,[error],debug, Nothing)
		End Function

	Public Overloads Shared Function [pr_x_GetBookBalATSetting](ByRef return_value As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_GetBookBalATSetting(Nothing, return_value,[error],debug, connectionStringName)
	End Function
		Public Overloads Shared Function [pr_x_GetBookBalATSetting](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBookBalATSetting(transaction, return_value,[error],debug, Nothing)
		End Function

	Public Overloads Shared Function [pr_x_GetBookBalATSetting](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBookBalATSetting")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

			' The error text travels in and out with the same 4000-character size as in the other
			' procedures.
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000

			If (Not (debug) Is Nothing) Then
				' This procedure's parameter is spelled @Debug; it is only sent, never read back,
				' so only the procedure needs to match it.
				db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
				Dim toReturn As DataSet
				If transaction Is Nothing Then
					toReturn = db.ExecuteDataSet(dbCommand)
				Else
					toReturn = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' The return code and @error are copied back only when not NULL, so the caller's
				' values survive a NULL result.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Int32))
				End If

				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If	

				Return toReturn
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed unless a caller's transaction owns it.
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End function

		''' <summary>
		''' Forwards with no transaction and the default connection; return_value and [error] come
		''' back ByRef.
		''' </summary>
		Public Overloads Shared Function [pr_x_GetBookBalanceCertificate](ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBookBalanceCertificate(Nothing, return_value,p_orgelementid,p_date,[error],debug, Nothing)
		End Function

	Public Overloads Shared Function [pr_x_GetBookBalanceCertificate](ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return SqlStoredProcedureExecutor.pr_x_GetBookBalanceCertificate(Nothing, return_value,p_orgelementid,p_date,[error],debug, connectionStringName)
	End Function
		Public Overloads Shared Function [pr_x_GetBookBalanceCertificate](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return SqlStoredProcedureExecutor.pr_x_GetBookBalanceCertificate(transaction, return_value,p_orgelementid,p_date,[error],debug, Nothing)
		End Function

	''' <summary>
	''' Full form for pr_x_GetBookBalanceCertificate, taking an org element id and a date, each of
	''' which may be NULL.
	''' </summary>
	Public Overloads Shared Function [pr_x_GetBookBalanceCertificate](ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByRef  [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBookBalanceCertificate")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

			If (Not (p_orgelementid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
			Else
				db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			If (Not (p_date) Is Nothing) Then
				' DbType.DateTime maps to SQL Server datetime, whose range starts in 1753, so an
				' earlier p_date such as DateTime.MinValue fails at execution instead of being
				' sent.
				db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
			Else
				db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			' @error is bound in and out with room for 4000 characters, as in the other
			' procedures.
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000

			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
				Dim toReturn As DataSet
				If transaction Is Nothing Then
					toReturn = db.ExecuteDataSet(dbCommand)
				Else
					toReturn = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' The return code is copied only if the procedure produced one that is not NULL.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Int32))
				End If

				' A non-NULL @error replaces [error]; a NULL leaves the caller's text as it was.
				If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If	

				Return toReturn
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this call supplied it. Under a transaction it
				' stays open for the caller's commit or rollback.
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End function

End Class
