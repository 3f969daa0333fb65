' Runs a family of reporting stored procedures and hands each result back as a DataSet, using the
' Enterprise Library data access block. Each region wraps one procedure. Its short overloads
' forward to one full overload, passing Nothing for whichever of the transaction or the connection
' string name they lack. The full overload resolves a Database, builds a stored-procedure command
' with a return value, the procedure's inputs, an input/output error string and a debug flag, and
' executes it either alone or inside the caller's transaction. It then copies the return code and
' error text back through ByRef arguments. It closes the connection itself only when no
' transaction was supplied.
Option Explicit On
Option Strict On

Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_getTransactionSourceList"

	''' <summary>
	''' See <see cref="pr_x_r_getTransactionSourceList(DbTransaction, Nullable(Of Int32), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getTransactionSourceList( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' A null or empty connectionStringName selects ConfigManager.ConnectionStringName; for
		' example, passing "" behaves exactly like the Nothing that the shorter overloads pass.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase( _
			ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		' The command text is the procedure name. It must match the database object exactly,
		' because the parameters below are bound by the names the procedure declares.
		cmd = db.GetStoredProcCommand("pr_x_r_getTransactionSourceList")
		' The value passed here does not reach the server, because a ReturnValue parameter is only
		' read back after execution. It exists so that GetParameterValue can find "@RETURN_VALUE"
		' later.
		db.AddParameter( _
			cmd, _
			"@RETURN_VALUE", _
			DbType.Int32, _
			ParameterDirection.ReturnValue, _
			"", _
			DataRowVersion.Current, _
			return_value)
		' InputOutput sends the caller's current [error] text in and lets the procedure overwrite
		' it. After execution, the text is copied back into the ByRef argument.
		db.AddParameter( _
			cmd, _
			"@error", _
			DbType.AnsiString, _
			ParameterDirection.InputOutput, _
			"", _
			DataRowVersion.Current, _
			[error])
		' An output string parameter needs an explicit size. Without one, the provider sizes it
		' from the input value, so a longer message written by the procedure would not fit. The
		' lookup depends on the name "@error" added just above.
		cmd.Parameters("@error").Size = 4000
		' A Nullable without a value boxes to Nothing, and a parameter whose Value is Nothing is
		' not sent at all. DBNull.Value is used so the procedure receives an explicit SQL NULL.
		' For example, debug = Nothing sends NULL, and debug = True sends 1.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Only execution and read-back are guarded. A failure while resolving the database or
		' building parameters above propagates before the Finally block exists.
		Try

			' The same configured timeout applies to every procedure in this class, whichever
			' connection or transaction is used.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' Without a transaction, ExecuteDataSet manages its own connection. With one, the
			' command joins the caller's transaction and its connection, so the call commits or
			' rolls back with the caller's other work.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(cmd)
			Else
				returnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' Output values are readable only after ExecuteDataSet returns. A DBNull return leaves
			' the caller's return_value as it was passed in instead of setting it to Nothing.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
			End If

			' If the procedure leaves @error NULL, [error] keeps the caller's original text. For
			' example, passing "" and getting NULL back still yields "".
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), Global.System.String)
			End If

			' The DataSet holds whatever result sets the procedure produced. The ByRef outputs
			' have already been updated at this point.
			Return returnValue

		Catch ex As Exception
			' Any failure reaches the caller. Because the copy-back steps were not reached,
			' return_value and [error] keep the values the caller supplied.
			Throw ex
		Finally
			' Close connection.

			If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				' The close runs only when this method owned the connection. Closing a connection
				' that belongs to a caller's transaction would end that transaction, so in that
				' case the caller keeps responsibility for it.
				cmd.Connection.Close()
			End If

		End Try

	End Function

#End Region

#Region "pr_x_r_getTransactionSourceWiseList"

	''' <summary>
	''' See <see cref="pr_x_r_getTransactionSourceWiseList(Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getTransactionSourceWiseList( _
		ByRef return_value As Nullable(Of Int32), _
		p_forthedate As Nullable(Of DateTime), _
		p_transactionsourceid As Nullable(Of Int32), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This is the simplest form: no transaction and the default configured connection. The
		' full overload therefore opens and closes its own connection.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_getTransactionSourceWiseList(Nothing, return_value, p_forthedate, p_transactionsourceid, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_getTransactionSourceWiseList(Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getTransactionSourceWiseList( _
		ByRef return_value As Nullable(Of Int32), _
		p_forthedate As Nullable(Of DateTime), _
		p_transactionsourceid As Nullable(Of Int32), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' Passing Nothing for the transaction lets the full overload treat the call as standalone
		' while using the named connection string, or the default one if the name is empty.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_getTransactionSourceWiseList(Nothing, return_value, p_forthedate, p_transactionsourceid, [error], debug, connectionStringName)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_getTransactionSourceWiseList(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getTransactionSourceWiseList( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_forthedate As Nullable(Of DateTime), _
		p_transactionsourceid As Nullable(Of Int32), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This form joins the caller's transaction while resolving the Database from the default
		' connection string name. Closing the connection is left to the transaction's owner.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_getTransactionSourceWiseList(transaction, return_value, p_forthedate, p_transactionsourceid, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_getTransactionSourceWiseList(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getTransactionSourceWiseList( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_forthedate As Nullable(Of DateTime), _
		p_transactionsourceid As Nullable(Of Int32), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This full overload does all the work for this region; the three shorter overloads above
		' only supply Nothing defaults. Its parameter order (transaction, return_value, date,
		' source id, error, debug, connection name) must match those forwarding calls.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase( _
			ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		' Parameters are added in the order return value, @p_forTheDate, @p_transactionSourceId,
		' @error, @debug, each under the name the procedure declares.
		cmd = db.GetStoredProcCommand("pr_x_r_getTransactionSourceWiseList")
		db.AddParameter( _
			cmd, _
			"@RETURN_VALUE", _
			DbType.Int32, _
			ParameterDirection.ReturnValue, _
			"", _
			DataRowVersion.Current, _
			return_value)
		' An unset date is sent as SQL NULL rather than omitted. Whether NULL means "no filter" or
		' something else depends on the procedure.
		If p_forthedate.HasValue Then
			db.AddParameter(cmd, "@p_forTheDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_forthedate)
		Else
			db.AddParameter(cmd, "@p_forTheDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The same nullable-to-DBNull mapping applies to the source id. For example, Nothing sends
		' NULL and 7 sends 7.
		If p_transactionsourceid.HasValue Then
			db.AddParameter(cmd, "@p_transactionSourceId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(cmd, "@p_transactionSourceId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's [error] value seeds the InputOutput parameter, and it is replaced below
		' only when the procedure returns non-NULL text.
		db.AddParameter( _
			cmd, _
			"@error", _
			DbType.AnsiString, _
			ParameterDirection.InputOutput, _
			"", _
			DataRowVersion.Current, _
			[error])
		' This caps the returned error text at 4000 characters, as in every region of this class.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' As in the other regions, only execution and output read-back sit inside the Try.
		Try

			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' Nothing means a standalone call; otherwise the command runs as part of the supplied
			' transaction.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(cmd)
			Else
				returnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' SQL Server procedures return an integer status. The DBNull check still guards the
			' conversion, because CType cannot turn DBNull into a Nullable(Of Int32).
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
			End If

			' The error string is copied only when non-NULL, so a NULL result preserves the
			' caller's input text.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), Global.System.String)
			End If

			' Both ByRef outputs are already final when the DataSet is returned.
			Return returnValue

		Catch ex As Exception
			' This rethrows to the caller with the outputs left unchanged from their inputs.
			Throw ex
		Finally
			' Close connection.

			If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				' The connection is closed only when no transaction was passed and the connection
				' is still open, so a connection already closed by ExecuteDataSet is not touched
				' again.
				cmd.Connection.Close()
			End If

		End Try

	End Function

#End Region

#Region "pr_x_r_getUndrawnCCBalances"

	''' <summary>
	''' See <see cref="pr_x_r_getUndrawnCCBalances(Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getUndrawnCCBalances( _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_accountheadid As Nullable(Of Int32), _
		p_isshowoverdrawn As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards with both the transaction and the connection name set to Nothing, giving a
		' standalone call on the default connection.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_getUndrawnCCBalances(Nothing, return_value, p_asondate, p_accountheadid, p_isshowoverdrawn, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_getUndrawnCCBalances(Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getUndrawnCCBalances( _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_accountheadid As Nullable(Of Int32), _
		p_isshowoverdrawn As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This forwards with no transaction, using the given connection string name; a null or
		' empty name falls back to the configured default.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_getUndrawnCCBalances(Nothing, return_value, p_asondate, p_accountheadid, p_isshowoverdrawn, [error], debug, connectionStringName)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_getUndrawnCCBalances(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getUndrawnCCBalances( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_accountheadid As Nullable(Of Int32), _
		p_isshowoverdrawn As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards inside the caller's transaction and resolves the Database from the default
		' connection string name.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_getUndrawnCCBalances(transaction, return_value, p_asondate, p_accountheadid, p_isshowoverdrawn, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_getUndrawnCCBalances(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_getUndrawnCCBalances( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_accountheadid As Nullable(Of Int32), _
		p_isshowoverdrawn As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This full overload takes three nullable filters (date, account head id, overdrawn flag)
		' in addition to the common transaction, return, error, debug and connection arguments.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase( _
			ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		' Parameters go on in the order return value, @p_asOnDate, @p_AccountHeadId,
		' @p_IsShowOverdrawn, @error, @debug.
		cmd = db.GetStoredProcCommand("pr_x_r_getUndrawnCCBalances")
		db.AddParameter( _
			cmd, _
			"@RETURN_VALUE", _
			DbType.Int32, _
			ParameterDirection.ReturnValue, _
			"", _
			DataRowVersion.Current, _
			return_value)
		' An absent as-on date becomes SQL NULL instead of leaving the parameter out of the call.
		If p_asondate.HasValue Then
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' An absent account head id is sent as NULL; any Int32 value is passed through unchanged.
		If p_accountheadid.HasValue Then
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The flag has three states: True sends 1, False sends 0, and Nothing sends NULL, leaving
		' its meaning to the procedure.
		If p_isshowoverdrawn.HasValue Then
			db.AddParameter(cmd, "@p_IsShowOverdrawn", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowoverdrawn)
		Else
			db.AddParameter(cmd, "@p_IsShowOverdrawn", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's [error] text is sent in and may be replaced by the procedure's message.
		db.AddParameter( _
			cmd, _
			"@error", _
			DbType.AnsiString, _
			ParameterDirection.InputOutput, _
			"", _
			DataRowVersion.Current, _
			[error])
		' The explicit size lets a returned message of up to 4000 characters fit, regardless of
		' how short the input text was.
		cmd.Parameters("@error").Size = 4000
		' Debug follows the same nullable mapping as the other inputs.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try

			' This uses the timeout shared by every procedure wrapper in this class.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' The transaction decides whether the command shares the caller's connection or gets
			' its own.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(cmd)
			Else
				returnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' The return code is copied back only when it is not DBNull.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
			End If

			' The error text is copied back only when it is not DBNull, preserving the caller's
			' value otherwise.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), Global.System.String)
			End If

			Return returnValue

		Catch ex As Exception
			' On failure, the exception propagates and the ByRef arguments are untouched.
			Throw ex
		Finally
			' Close connection.

			If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				' A connection tied to a caller's transaction is never closed here.
				cmd.Connection.Close()
			End If

		End Try

	End Function

#End Region

#Region "pr_x_r_headOfficeBalanceSheet"

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeBalanceSheet(Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeBalanceSheet( _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_orgelementid As Nullable(Of Int32), _
		p_isprovisional As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards as a standalone call on the default configured connection.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headOfficeBalanceSheet(Nothing, return_value, p_asondate, p_orgelementid, p_isprovisional, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeBalanceSheet(Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeBalanceSheet( _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_orgelementid As Nullable(Of Int32), _
		p_isprovisional As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This forwards as a standalone call on the named connection, or on the default when the
		' name is null or empty.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headOfficeBalanceSheet(Nothing, return_value, p_asondate, p_orgelementid, p_isprovisional, [error], debug, connectionStringName)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeBalanceSheet(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeBalanceSheet( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_orgelementid As Nullable(Of Int32), _
		p_isprovisional As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards inside the caller's transaction; the connection name falls back to the
		' configured default.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headOfficeBalanceSheet(transaction, return_value, p_asondate, p_orgelementid, p_isprovisional, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeBalanceSheet(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), Nullable(Of Int32), Nullable(Of Boolean), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeBalanceSheet( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		p_orgelementid As Nullable(Of Int32), _
		p_isprovisional As Nullable(Of Boolean), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This full overload takes an as-on date, an org element id and a provisional flag,
		' alongside the shared arguments used by every region.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase( _
			ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		' Parameters are added as return value, @p_asOnDate, @p_orgElementId, @p_isProvisional,
		' @error, @debug.
		cmd = db.GetStoredProcCommand("pr_x_r_headOfficeBalanceSheet")
		db.AddParameter( _
			cmd, _
			"@RETURN_VALUE", _
			DbType.Int32, _
			ParameterDirection.ReturnValue, _
			"", _
			DataRowVersion.Current, _
			return_value)
		' A missing date is sent as an explicit NULL, as for every nullable input here.
		If p_asondate.HasValue Then
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A missing org element id is sent as NULL rather than omitted.
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The provisional flag can be True, False or NULL. Nothing maps to NULL, not to False.
		If p_isprovisional.HasValue Then
			db.AddParameter(cmd, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isprovisional)
		Else
			db.AddParameter(cmd, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' [error] is both sent and received; its input value survives if the procedure outputs
		' NULL.
		db.AddParameter( _
			cmd, _
			"@error", _
			DbType.AnsiString, _
			ParameterDirection.InputOutput, _
			"", _
			DataRowVersion.Current, _
			[error])
		' This sets the 4000-character limit for the text read back into [error].
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try

			' The timeout comes from configuration and is set before execution so it applies to
			' this call.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' A null transaction runs standalone; otherwise the command enlists in the caller's
			' transaction.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(cmd)
			Else
				returnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' The DBNull guard prevents a cast failure and keeps the caller's return_value when no
			' code comes back.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
			End If

			' A NULL message from the procedure leaves [error] as the caller passed it.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), Global.System.String)
			End If

			Return returnValue

		Catch ex As Exception
			' This rethrows after a failed execution, before any output was copied back.
			Throw ex
		Finally
			' Close connection.

			If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				' The connection is closed only for standalone calls, and only when it is still
				' open.
				cmd.Connection.Close()
			End If

		End Try

	End Function

#End Region

#Region "pr_x_r_headOfficeTrialBalance"

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeTrialBalance(Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeTrialBalance( _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This is the minimal form, with only the as-on date plus the common arguments. It runs
		' standalone on the default connection.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headOfficeTrialBalance(Nothing, return_value, p_asondate, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeTrialBalance(Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeTrialBalance( _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This forwards with no transaction and the caller's connection string name.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headOfficeTrialBalance(Nothing, return_value, p_asondate, [error], debug, connectionStringName)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeTrialBalance(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeTrialBalance( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards inside the caller's transaction using the default connection string name.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headOfficeTrialBalance(transaction, return_value, p_asondate, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headOfficeTrialBalance(DbTransaction, Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headOfficeTrialBalance( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_asondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This full overload has a single filter, the as-on date; everything else follows the
		' shared pattern.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase( _
			ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		' Parameters are added as return value, @p_asOnDate, @error, @debug.
		cmd = db.GetStoredProcCommand("pr_x_r_headOfficeTrialBalance")
		db.AddParameter( _
			cmd, _
			"@RETURN_VALUE", _
			DbType.Int32, _
			ParameterDirection.ReturnValue, _
			"", _
			DataRowVersion.Current, _
			return_value)
		' With no date, the procedure receives SQL NULL for @p_asOnDate.
		If p_asondate.HasValue Then
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's [error] text goes in and may come back replaced.
		db.AddParameter( _
			cmd, _
			"@error", _
			DbType.AnsiString, _
			ParameterDirection.InputOutput, _
			"", _
			DataRowVersion.Current, _
			[error])
		' The size must be set after the parameter is added, because it is looked up by name from
		' the command's collection.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try

			' This applies the configured timeout for this execution.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' This chooses between a standalone run and joining the caller's transaction.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(cmd)
			Else
				returnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' A non-NULL status is copied into the ByRef return_value.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
			End If

			' Non-NULL error text is copied into the ByRef [error].
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), Global.System.String)
			End If

			Return returnValue

		Catch ex As Exception
			' This propagates the failure; the outputs still hold their input values.
			Throw ex
		Finally
			' Close connection.

			If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				' Closing is skipped when a transaction was supplied, leaving its connection to
				' the caller.
				cmd.Connection.Close()
			End If

		End Try

	End Function

#End Region

#Region "pr_x_r_headWiseTransactionJournal"

	''' <summary>
	''' See <see cref="pr_x_r_headWiseTransactionJournal(DbTransaction, Nullable(Of Int32), Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headWiseTransactionJournal( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_accountheadid As Nullable(Of Int32), _
		p_transactiondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' In this region the full overload comes first and the forwarding overloads follow.
		' Overload resolution does not depend on their order in the file. It filters by account
		' head id and transaction date.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase( _
			ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		' Parameters are added as return value, @p_accountHeadId, @p_transactionDate, @error,
		' @debug.
		cmd = db.GetStoredProcCommand("pr_x_r_headWiseTransactionJournal")
		db.AddParameter( _
			cmd, _
			"@RETURN_VALUE", _
			DbType.Int32, _
			ParameterDirection.ReturnValue, _
			"", _
			DataRowVersion.Current, _
			return_value)
		' A missing account head id is sent as NULL; a value such as 12 is sent unchanged.
		If p_accountheadid.HasValue Then
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A missing transaction date is sent as NULL rather than dropped from the call.
		If p_transactiondate.HasValue Then
			db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else
			db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter( _
			cmd, _
			"@error", _
			DbType.AnsiString, _
			ParameterDirection.InputOutput, _
			"", _
			DataRowVersion.Current, _
			[error])
		' The 4000-character output size is set here, matching the other wrappers.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try

			' This uses the configured timeout, the same as the other wrappers.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim returnValue As DataSet
			' The call runs standalone when transaction is Nothing, and otherwise inside the given
			' transaction.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(cmd)
			Else
				returnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' The return code is copied back only when the procedure supplied one.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.Int32))
			End If

			' A NULL error output preserves the caller's [error] value.
			If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), Global.System.String)
			End If

			Return returnValue

		Catch ex As Exception
			' This rethrows with the ByRef outputs unchanged from what the caller passed.
			Throw ex
		Finally
			' This closes only a connection that this method opened, that is, when no transaction
			' was given and the connection is still open.
			If ((transaction Is Nothing) AndAlso ((Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
				cmd.Connection.Close()
			End If

		End Try

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headWiseTransactionJournal(Nullable(Of Int32), Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headWiseTransactionJournal( _
		ByRef return_value As Nullable(Of Int32), _
		p_accountheadid As Nullable(Of Int32), _
		p_transactiondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards with Nothing for both the transaction and the connection name, so it runs
		' standalone on the default connection.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headWiseTransactionJournal(Nothing, return_value, p_accountheadid, p_transactiondate, [error], debug, Nothing)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headWiseTransactionJournal(Nullable(Of Int32), Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headWiseTransactionJournal( _
		ByRef return_value As Nullable(Of Int32), _
		p_accountheadid As Nullable(Of Int32), _
		p_transactiondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean), _
		connectionStringName As String _
	) As DataSet

		' This forwards with no transaction, using the given connection string name or the default
		' when it is empty.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headWiseTransactionJournal(Nothing, return_value, p_accountheadid, p_transactiondate, [error], debug, connectionStringName)

		Return returnValue

	End Function

	''' <summary>
	''' See <see cref="pr_x_r_headWiseTransactionJournal(DbTransaction, Nullable(Of Int32), Nullable(Of Int32), Nullable(Of DateTime), ByRef String, Nullable(Of Boolean))"/>.
	''' </summary>
	Public Overloads Shared Function pr_x_r_headWiseTransactionJournal( _
		transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		p_accountheadid As Nullable(Of Int32), _
		p_transactiondate As Nullable(Of DateTime), _
		ByRef [error] As String, _
		debug As Nullable(Of Boolean) _
	) As DataSet

		' This forwards inside the caller's transaction; the Database is resolved from the default
		' connection string name.
		Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_x_r_headWiseTransactionJournal(transaction, return_value, p_accountheadid, p_transactiondate, [error], debug, Nothing)

		Return returnValue

	End Function

#End Region

End Class
