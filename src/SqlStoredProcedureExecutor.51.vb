' Wraps a series of database stored procedures as shared functions that return each procedure's
' result sets as a DataSet and copy its return code and output parameters back through ByRef
' arguments. Each procedure gets a family of overloads, and the shorter ones pass Nothing for the
' transaction and/or the connection string name to a single full overload that does the work. The
' full overload picks a Database from the Enterprise Library factory and builds the parameter list
' in the procedure's declared order. It runs the command either standalone or enlisted in the
' caller's transaction, then reads the output values back. On a standalone call it closes the
' connection; on a transactional call it leaves the connection open.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Sql
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	
	''' <summary>
	''' Full overload. A Nothing or empty connectionStringName falls back to the default name from
	''' ConfigManager. A Nothing transaction means the command runs on its own connection. A
	''' non-null transaction must come from the same database that the chosen connection name
	''' resolves to, because the command is attached to that transaction's connection.
	''' </summary>
	Public Shared Function pr_b_GetEndDateofYear(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' String.IsNullOrEmpty treats both Nothing and "" as "use the default", so callers cannot
		' select a connection whose configured name is empty.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The stored procedure name must match the server object exactly. GetStoredProcCommand
		' sets CommandType to StoredProcedure, so parameters bind by name rather than by position
		' in a text command.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetEndDateofYear")
		' The ReturnValue parameter receives the procedure's RETURN code. The value passed in from
		' return_value is ignored by the server and is overwritten only after execution, and only
		' when the code is not DBNull.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Passing an empty Nullable directly would box to Nothing, which ADO.NET treats as "no
		' value supplied" rather than SQL NULL. DBNull.Value is passed explicitly so the procedure
		' receives NULL. For example, p_orgelementid = Nothing sends @p_OrgElementId = NULL.
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' @Error is InputOutput, so the caller's current [error] text is sent in as well as read
		' back. If the procedure leaves it NULL, the caller's original string survives unchanged.
		db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size so the provider knows how much
		' room to allow for the returned text. Anything the procedure writes beyond 4000
		' characters would not come back in full.
		dbCommand.Parameters("@Error").Size = 4000
		' Debug follows the same rule as the other nullable inputs: a value is sent when present,
		' otherwise SQL NULL. Any default the procedure declares for @Debug is therefore not
		' applied when debug is Nothing.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
			' The timeout comes from ConfigManager on every call rather than from the provider
			' default, so one configuration value governs all of these wrappers.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' With no transaction, Enterprise Library opens and closes its own connection around
			' the fill. With a transaction, the command joins that transaction's connection and
			' the call does not commit or roll back.
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Output and return values are read only after ExecuteDataSet has consumed every
			' result set; they are not populated while a reader is still open. The DBNull check
			' guards the CType, because casting DBNull to Nullable(Of Integer) would throw.
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' The name used here must match the one used when the parameter was added. This
			' procedure spells it "@Error", while several others below use "@error".
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@Error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
			End If
			Return dataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			' Only a connection this call owns is closed. Closing the connection of a
			' caller-supplied transaction would break the caller's later commit or rollback.
			If (transaction Is Nothing) Then
				' Connection can be Nothing if the failure happened before the command was given a
				' connection, so it is tested before State is read.
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Simplest form: default connection, no transaction. It forwards to the full overload with
	''' Nothing for both.
	''' </summary>
	Public Shared Function pr_b_GetEnteredByRec(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetEnteredByRec(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection without a transaction; Nothing is forwarded in the transaction slot.
	''' </summary>
	Public Shared Function pr_b_GetEnteredByRec(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_b_GetEnteredByRec(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection name. The connection stays
	''' open afterwards for the caller to finish the transaction.
	''' </summary>
	Public Shared Function pr_b_GetEnteredByRec(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetEnteredByRec(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Sends a date range as two independent optional bounds. Either date may be Nothing and is
	''' then sent as NULL, so the procedure's own handling of a NULL bound decides how the range
	''' behaves.
	''' </summary>
	Public Shared Function pr_b_GetEnteredByRec(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetEnteredByRec")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' DbType.DateTime is used for both dates, so any value the caller supplies is passed with
		' its time-of-day part intact. For example, 5 March 10:30 is not truncated to midnight
		' here.
		If p_fromdate.HasValue Then
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_todate.HasValue Then
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Unlike the procedure above, this one names its error and debug parameters in lower case.
		' The same lower-case strings are used again when reading @error back.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' The same dual path applies here: standalone calls use a pooled connection that is
			' released in Finally, while transactional calls reuse the transaction's connection.
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' If the procedure returns an empty string rather than NULL, [error] becomes "" and
			' any caller text is lost. Only NULL preserves the input.
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Default-connection, non-transactional entry point for the account lookup; all optional
	''' arguments are forwarded as Nothing.
	''' </summary>
	Public Shared Function pr_b_GetFdAcNo(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetFdAcNo(Nothing, return_value, p_accountid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_b_GetFdAcNo(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_b_GetFdAcNo(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_b_GetFdAcNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetFdAcNo(transaction, return_value, p_accountid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Takes a single account id and follows the same pattern as the other full overloads: nullable
	''' input, InputOutput error text, optional debug flag, and a DataSet of whatever result sets
	''' the procedure selects.
	''' </summary>
	Public Shared Function pr_b_GetFdAcNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetFdAcNo")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A missing account id becomes NULL rather than 0, so the procedure can tell "no id" apart
		' from id 0.
		If p_accountid.HasValue Then
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Here the error parameter is "@error" while debug is "@Debug". Each spelling must be
		' copied exactly wherever the parameter is looked up again.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' return_value is replaced only when the procedure actually produced a RETURN code;
			' otherwise the caller's incoming value remains.
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Besides the DataSet, the caller gets a financial year id through the ByRef
	''' p_out_financialyearid argument.
	''' </summary>
	Public Shared Function pr_b_GetFinYrForPFSum(ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetFinYrForPFSum(Nothing, return_value, p_workingdate, p_orgelementid, p_out_financialyearid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_b_GetFinYrForPFSum(ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_b_GetFinYrForPFSum(Nothing, return_value, p_workingdate, p_orgelementid, p_out_financialyearid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_b_GetFinYrForPFSum(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetFinYrForPFSum(transaction, return_value, p_workingdate, p_orgelementid, p_out_financialyearid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' The working date and organisation element id go in as optional inputs. The financial year id
	''' travels both ways, and the procedure's result comes back through the same ByRef variable.
	''' </summary>
	Public Shared Function pr_b_GetFinYrForPFSum(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetFinYrForPFSum")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each optional input is handled separately, so a date with no org element, or the
		' reverse, reaches the procedure as a mix of a value and NULL.
		If p_workingdate.HasValue Then
			db.AddParameter(dbCommand, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
		Else
			db.AddParameter(dbCommand, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' This InputOutput parameter is added without the HasValue branch used for plain inputs,
		' so the caller's current value is passed as it stands.
		db.AddParameter(dbCommand, "@p_out_FinancialYearId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearid)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' The financial year id is copied back only when the procedure set it. For example, if
			' the procedure sets it to 7 the caller's variable becomes 7; if it leaves NULL, the
			' variable keeps what the caller passed in.
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@p_out_FinancialYearId"))) Then
				p_out_financialyearid = CType(db.GetParameterValue(dbCommand, "@p_out_FinancialYearId"), Nullable(Of Integer))
			End If
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Checks a column name and reports the outcome through the ByRef Boolean p_result, alongside
	''' the return code and the error text.
	''' </summary>
	Public Shared Function pr_b_GetFormulaWithColumn(ByRef return_value As Nullable(Of Integer), ByVal p_columnname As String, ByRef p_result As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetFormulaWithColumn(Nothing, return_value, p_columnname, p_result, [error], debug, Nothing)
	End Function

	Public Shared Function pr_b_GetFormulaWithColumn(ByRef return_value As Nullable(Of Integer), ByVal p_columnname As String, ByRef p_result As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_b_GetFormulaWithColumn(Nothing, return_value, p_columnname, p_result, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_b_GetFormulaWithColumn(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_columnname As String, ByRef p_result As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetFormulaWithColumn(transaction, return_value, p_columnname, p_result, [error], debug, Nothing)
	End Function

	''' <summary>
	''' The string input uses an IsNot Nothing test instead of HasValue. Nothing is sent as NULL,
	''' while an empty string is sent as an empty string, not NULL.
	''' </summary>
	Public Shared Function pr_b_GetFormulaWithColumn(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_columnname As String, ByRef p_result As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetFormulaWithColumn")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_columnname IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_ColumnName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_columnname)
		Else
			db.AddParameter(dbCommand, "@p_ColumnName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The Size is set after either branch so that the input column name has a declared length
		' whether it carries text or NULL. Text longer than 4000 characters would not reach the
		' procedure in full.
		dbCommand.Parameters("@p_ColumnName").Size = 4000
		' p_result is sent in with the caller's current value and read back after execution, with
		' the same keep-on-NULL rule as the other output values.
		db.AddParameter(dbCommand, "@p_Result", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_result)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' The DBNull guard matters here because CType of DBNull to Nullable(Of Boolean) would
			' throw. A NULL result leaves p_result as the caller supplied it.
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@p_Result"))) Then
				p_result = CType(db.GetParameterValue(dbCommand, "@p_Result"), Nullable(Of Boolean))
			End If
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' The holiday list takes no filter inputs; only the return code, error text and debug flag
	''' pass through.
	''' </summary>
	Public Shared Function pr_b_GetHolidayList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetHolidayList(Nothing, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_b_GetHolidayList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_b_GetHolidayList(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_b_GetHolidayList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetHolidayList(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' The parameter list has just three entries, so the procedure is expected to return its rows
	''' purely as result sets in the DataSet.
	''' </summary>
	Public Shared Function pr_b_GetHolidayList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetHolidayList")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' This procedure uses the capitalised "@Error" and "@Debug" spellings again, matching the
		' reads below.
		db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@Error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' The error text is copied back only when it is non-NULL, so callers should reset
			' [error] before each call if they want to tell a fresh message from a stale one.
			If (Not Information.IsDBNull(db.GetParameterValue(dbCommand, "@Error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
			End If
			Return dataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			' The same ownership rule holds for every wrapper: the connection is closed here only
			' when this call created it.
			If (transaction Is Nothing) Then
				If Not (dbCommand.Connection Is Nothing) Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Takes p_yearenddate as a nullable Integer and forwards it, with default connection and no
	''' transaction, to the overload that also accepts a transaction and a connection name.
	''' </summary>
	Public Shared Function pr_b_GetHolidays(ByRef return_value As Nullable(Of Integer), ByVal p_yearenddate As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_b_GetHolidays(Nothing, return_value, p_yearenddate, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named-connection variant: passes Nothing as the transaction, so the call runs standalone on
	''' the connection that name resolves to.
	''' </summary>
	Public Shared Function pr_b_GetHolidays(ByRef return_value As Nullable(Of Integer), ByVal p_yearenddate As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_b_GetHolidays(Nothing, return_value, p_yearenddate, [error], debug, connectionStringName)
	End Function

End Class
