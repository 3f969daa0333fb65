' Wraps a set of reporting stored procedures in shared functions that each return the procedure's
' result sets as a DataSet. Shorter overloads fill in Nothing for the transaction and/or the
' connection-string name and hand their arguments to the overload that takes both. The full
' overloads resolve a Database, build a stored-procedure command, bind nullable arguments (missing
' values become SQL NULL), execute, and then copy the RETURN code and the @error text back through
' ByRef arguments when the server sent non-NULL values. With a transaction the command runs on
' that transaction's connection, which is left open for the caller. Without one, any still-open
' command connection is closed in Finally.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs pr_x_r_TrialBalanceHorizontalwithOption with an as-on date, an org element id and a
	''' provisional flag. transaction may be Nothing to run standalone, and connectionStringName may
	''' be Nothing or empty to use ConfigManager.ConnectionStringName. return_value and [error] are
	''' replaced only by non-NULL values from the server.
	''' </summary>
	Public Shared Function pr_x_r_TrialBalanceHorizontalwithOption(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isprovisional As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		' String.IsNullOrEmpty treats both Nothing and an empty name as "use the configured
		' default", so CreateDatabase is only called with a caller-supplied name when it has
		' characters.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As String = "pr_x_r_TrialBalanceHorizontalwithOption"
		' GetStoredProcCommand sets the command type to StoredProcedure, so sqlCommand holds the
		' procedure name, not SQL text. The parameters added below are matched to the procedure by
		' name, so each name must match the procedure's declaration.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlCommand)
		' The server does not send back the starting value of a ReturnValue parameter. Passing
		' return_value here only seeds the parameter, and the procedure's RETURN code replaces it
		' after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A nullable input with no value is bound as DBNull.Value, so the procedure receives an
		' explicit NULL. For example, p_asondate = Nothing gives @p_asOnDate = NULL, and that
		' overrides any default the procedure declares for the parameter.
		If p_asondate IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_isprovisional IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isprovisional)
		Else
			db.AddParameter(dbCommand, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput. The caller's current [error] text is sent in, and whatever the
		' procedure leaves in it is read back after execution.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size before its returned value can
		' be read. 4000 is the most text @error can bring back to the caller.
		dbCommand.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The timeout must be on the command before ExecuteDataSet runs it. Every full
			' overload here takes it from ConfigManager.CommandTimeOut.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim resultSet As DataSet
			' Without a transaction, ExecuteDataSet obtains its own connection. With one, the
			' command is attached to the transaction's connection, so this procedure's work
			' commits or rolls back together with the caller's other statements.
			If transaction Is Nothing Then
				resultSet = db.ExecuteDataSet(dbCommand)
			Else
				resultSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Output and return parameters are filled only after the results have been read, which
			' is why they are checked after ExecuteDataSet. A DBNull here leaves the caller's
			' return_value as it was.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				' The boxed Int32 unboxes directly into Nullable(Of Integer). For example, a
				' procedure ending in RETURN 0 sets return_value to 0.
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' If the procedure leaves @error NULL, [error] keeps the value the caller passed in
			' rather than being reset to Nothing.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return resultSet
		Catch objException As Exception
			Throw objException
		Finally
			' The connection is closed only when this method owns it, meaning no transaction was
			' given. A transaction's connection must stay open, or the caller could not continue
			' or commit. The Nothing and State checks skip a connection that was never assigned or
			' is already closed.
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' This overload uses no transaction and no connection name. Because return_value and [error]
	''' are passed ByRef straight into the call, values written by the full overload reach this
	''' caller as well.
	''' </summary>
	Public Shared Function pr_x_r_UnAppliedInterestDetailDayBook(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_UnAppliedInterestDetailDayBook(Nothing, return_value, p_accountheadid, p_fordate, [error], debug, Nothing)
		Return resultDataSet

	End Function

	''' <summary>
	''' Targets a named connection string outside any transaction. Nothing or an empty name still
	''' ends up on the configured default in the full overload.
	''' </summary>
	Public Shared Function pr_x_r_UnAppliedInterestDetailDayBook(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_UnAppliedInterestDetailDayBook(Nothing, return_value, p_accountheadid, p_fordate, [error], debug, connectionStringName)
		Return resultDataSet

	End Function

	''' <summary>
	''' Joins the caller's transaction on the default connection string. The caller stays
	''' responsible for committing and for closing that transaction's connection, because the full
	''' overload does not close it.
	''' </summary>
	Public Shared Function pr_x_r_UnAppliedInterestDetailDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_UnAppliedInterestDetailDayBook(transaction, return_value, p_accountheadid, p_fordate, [error], debug, Nothing)
		Return resultDataSet

	End Function

	Public Shared Function pr_x_r_UnAppliedInterestDetailDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As String = "pr_x_r_UnAppliedInterestDetailDayBook"
		Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlCommand)
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' For example, p_accountheadid = 42 sends @p_AccountHeadId = 42, and Nothing sends NULL.
		' The Int32 type means any Integer fits without conversion.
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' DbType.DateTime sends the whole DateTime, time of day included, so a caller wanting a
		' plain day should pass a midnight value.
		If p_fordate IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fordate)
		Else
			db.AddParameter(dbCommand, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		' When debug is Nothing, @debug is sent as NULL and the procedure decides how a missing
		' flag behaves.
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim resultSet As DataSet
			' ExecuteDataSet loads every result set the procedure returns into successive tables.
			' For example, two SELECTs come back as Tables(0) and Tables(1) of resultSet.
			If transaction Is Nothing Then
				resultSet = db.ExecuteDataSet(dbCommand)
			Else
				resultSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' GetParameterValue is called twice per output, once to test for DBNull and once to
			' read the value. Both calls read the already-populated parameter on dbCommand, so the
			' second one makes no extra trip to the server.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return resultSet
		Catch objException As Exception
			Throw objException
		Finally
			' Finally runs whether execution succeeded or threw, so a failed standalone call still
			' gets its open connection closed here.
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' The simplest form passes Nothing for both the transaction and the connection name to the
	''' six-argument overload.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterDetail(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountMasterDetail(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
		Return resultDataSet

	End Function

	''' <summary>
	''' The same procedure on a named connection string, without a transaction.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterDetail(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountMasterDetail(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
		Return resultDataSet

	End Function

	''' <summary>
	''' The same procedure inside the caller's transaction, using the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterDetail(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountMasterDetail(transaction, return_value, p_accountheadid, [error], debug, Nothing)
		Return resultDataSet

	End Function

	Public Shared Function pr_x_r_accountMasterDetail(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As String = "pr_x_r_accountMasterDetail"
		Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlCommand)
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Nothing for p_accountheadid sends NULL, and how a NULL head id is treated is decided by
		' the procedure.
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim resultSet As DataSet
			' ExecuteDataSet(dbCommand, transaction) takes the connection from the transaction
			' itself, so the command cannot end up on a different connection from the one the
			' transaction was begun on.
			If transaction Is Nothing Then
				resultSet = db.ExecuteDataSet(dbCommand)
			Else
				resultSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				' The return code is copied into the ByRef argument, so callers of the shorter
				' overloads see it too.
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return resultSet
		Catch objException As Exception
			Throw objException
		Finally
			' When a transaction was passed, the connection is left exactly as it was found.
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' p_showflag is a String, but only its first character reaches the procedure, because of the
	''' Size = 1 binding in the full overload.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterShort(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_showflag As String, ByVal p_selectcolumnid As System.Nullable(Of Byte), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountMasterShort(Nothing, return_value, p_accountheadid, p_showflag, p_selectcolumnid, [error], debug, Nothing)
		Return resultDataSet

	End Function

	''' <summary>
	''' The named-connection variant of the short account query, run outside any transaction.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterShort(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_showflag As String, ByVal p_selectcolumnid As System.Nullable(Of Byte), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountMasterShort(Nothing, return_value, p_accountheadid, p_showflag, p_selectcolumnid, [error], debug, connectionStringName)
		Return resultDataSet

	End Function

	''' <summary>
	''' The transaction-bound variant, using the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterShort(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_showflag As String, ByVal p_selectcolumnid As System.Nullable(Of Byte), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountMasterShort(transaction, return_value, p_accountheadid, p_showflag, p_selectcolumnid, [error], debug, Nothing)
		Return resultDataSet

	End Function

	''' <summary>
	''' Adds a one-character show flag and a byte-sized column selector to the account head id and
	''' the common arguments.
	''' </summary>
	Public Shared Function pr_x_r_accountMasterShort(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_showflag As String, ByVal p_selectcolumnid As System.Nullable(Of Byte), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As String = "pr_x_r_accountMasterShort"
		Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlCommand)
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Strings use the same IsNot Nothing test as the nullable values, so only Nothing becomes
		' SQL NULL.
		If p_showflag IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_showFlag", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_showflag)
		Else
			db.AddParameter(dbCommand, "@p_showFlag", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size = 1 fixes @p_showFlag at one character. A longer value such as "AB" is cut to "A"
		' before it is sent.
		dbCommand.Parameters("@p_showFlag").Size = 1
		If p_selectcolumnid IsNot Nothing Then
			' Nullable(Of Byte) limits p_selectcolumnid to 0 to 255 at the call site, which
			' matches DbType.Byte.
			db.AddParameter(dbCommand, "@p_selectColumnId", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_selectcolumnid)
		Else
			db.AddParameter(dbCommand, "@p_selectColumnId", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim resultSet As DataSet
			If transaction Is Nothing Then
				' On the standalone path, ExecuteDataSet obtains and releases the connection
				' itself. The Finally check only catches a connection that is still open
				' afterwards.
				resultSet = db.ExecuteDataSet(dbCommand)
			Else
				resultSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				' The @error text is read back even when the procedure also returned rows, so
				' callers should check [error] as well as the tables.
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return resultSet
		Catch objException As Exception
			Throw objException
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Every filter is optional, and each one that is Nothing arrives at the procedure as NULL.
	''' This overload has no transaction and uses the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_accountOpenCloseReg(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountfromdate As System.Nullable(Of DateTime), ByVal p_accounttodate As System.Nullable(Of DateTime), ByVal p_accountstatus As System.Nullable(Of Byte), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountcategory As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountOpenCloseReg(Nothing, return_value, p_accountfromdate, p_accounttodate, p_accountstatus, p_accountheadid, p_accountcategory, [error], debug, Nothing)
		Return resultDataSet

	End Function

	''' <summary>
	''' The named-connection variant, run outside any transaction.
	''' </summary>
	Public Shared Function pr_x_r_accountOpenCloseReg(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountfromdate As System.Nullable(Of DateTime), ByVal p_accounttodate As System.Nullable(Of DateTime), ByVal p_accountstatus As System.Nullable(Of Byte), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountcategory As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountOpenCloseReg(Nothing, return_value, p_accountfromdate, p_accounttodate, p_accountstatus, p_accountheadid, p_accountcategory, [error], debug, connectionStringName)
		Return resultDataSet

	End Function

	''' <summary>
	''' The transaction-bound variant, using the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_accountOpenCloseReg(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountfromdate As System.Nullable(Of DateTime), ByVal p_accounttodate As System.Nullable(Of DateTime), ByVal p_accountstatus As System.Nullable(Of Byte), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountcategory As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_accountOpenCloseReg(transaction, return_value, p_accountfromdate, p_accounttodate, p_accountstatus, p_accountheadid, p_accountcategory, [error], debug, Nothing)
		Return resultDataSet

	End Function

	Public Shared Function pr_x_r_accountOpenCloseReg(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountfromdate As System.Nullable(Of DateTime), ByVal p_accounttodate As System.Nullable(Of DateTime), ByVal p_accountstatus As System.Nullable(Of Byte), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountcategory As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As String = "pr_x_r_accountOpenCloseReg"
		Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlCommand)
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The two dates are bound independently, so either one can be NULL while the other is set.
		' How the range is ordered or bounded is left to the procedure.
		If p_accountfromdate IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_accountfromdate)
		Else
			db.AddParameter(dbCommand, "@p_accountFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accounttodate IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttodate)
		Else
			db.AddParameter(dbCommand, "@p_accountToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The status travels as a single byte, so the Nullable(Of Byte) argument bounds it to 0 to
		' 255.
		If p_accountstatus IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountStatus", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_accountstatus)
		Else
			db.AddParameter(dbCommand, "@p_accountStatus", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountcategory IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_AccountCategory", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountcategory)
		Else
			db.AddParameter(dbCommand, "@p_AccountCategory", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size = 1 on this variable-length AnsiString still limits the sent category to one
		' character. For example, "XY" goes to the server as "X".
		dbCommand.Parameters("@p_AccountCategory").Size = 1
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The same 4000-character limit on returned @error text applies here as in the other
		' procedures.
		dbCommand.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim resultSet As DataSet
			If transaction Is Nothing Then
				resultSet = db.ExecuteDataSet(dbCommand)
			Else
				' With a transaction, any failure propagates to the caller, and deciding on
				' rollback is left to them.
				resultSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				' The copied text replaces whatever [error] held before the call.
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return resultSet
		Catch objException As Exception
			Throw objException
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
				' Closing here affects only the connection this call obtained, never one that
				' belongs to a caller's transaction.
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Looks up by account head id, account id and an as-on date. It passes Nothing for the
	''' transaction and the connection name.
	''' </summary>
	Public Shared Function pr_x_r_balanceCertificate(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_balanceCertificate(Nothing, return_value, p_accountheadid, p_accountid, p_asondate, [error], debug, Nothing)
		Return resultDataSet

	End Function

	''' <summary>
	''' Passes the given connection-string name with no transaction. All other arguments are
	''' forwarded unchanged.
	''' </summary>
	Public Shared Function pr_x_r_balanceCertificate(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_balanceCertificate(Nothing, return_value, p_accountheadid, p_accountid, p_asondate, [error], debug, connectionStringName)
		Return resultDataSet

	End Function

	''' <summary>
	''' Runs in the caller's transaction and passes Nothing for the connection name. Committing and
	''' closing that transaction stay with the caller.
	''' </summary>
	Public Shared Function pr_x_r_balanceCertificate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim resultDataSet As DataSet = pr_x_r_balanceCertificate(transaction, return_value, p_accountheadid, p_accountid, p_asondate, [error], debug, Nothing)
		Return resultDataSet

	End Function

End Class
