' Wraps a set of stored procedures that return report data, giving each one several overloads that
' feed a single full implementation through the Enterprise Library data block. The full overload
' picks the database from the given connection string name or the configured default, and maps
' each nullable argument to a typed parameter, sending DBNull when it has no value. It runs the
' procedure into a DataSet, inside the caller's transaction if one is given. It then copies the
' RETURN status and the @error text back through the ByRef arguments. A connection it opened
' itself is closed in Finally, while a transaction's connection is left for the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports EntLibExtensions = Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor


#Region "pr_ms_r_GetStaffPosition"
	''' <summary>
	''' Convenience entry point with no transaction; the named connection string is passed through
	''' unchanged, so Nothing or "" falls back to the configured default in the full overload.
	''' </summary>
	Public Overloads Shared Function pr_ms_r_GetStaffPosition(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_ms_r_GetStaffPosition(Nothing, return_value, p_orgelementid, p_date, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string. The full overload
	''' still builds its own Database object, so the transaction's connection should belong to that
	''' same configured database.
	''' </summary>
	Public Overloads Shared Function pr_ms_r_GetStaffPosition(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_GetStaffPosition(transaction, return_value, p_orgelementid, p_date, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full implementation that the other overloads feed. It builds the command, binds one
	''' parameter per argument, executes, then reads the output parameters. return_value and [error]
	''' are only overwritten when execution succeeds and the procedure returned a non-null value for
	''' them; otherwise they keep whatever the caller passed in.
	''' </summary>
	Public Overloads Shared Function pr_ms_r_GetStaffPosition(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' A null or empty name selects ConfigManager.ConnectionStringName, so passing "" behaves
		' exactly like passing Nothing.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(EntLibExtensions.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is fixed here, and the parameter names bound below must match the
		' procedure's declared parameter names.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetStaffPosition")
		' With ReturnValue direction the provider fills this parameter with the procedure's RETURN
		' status after execution; the return_value argument supplied here is not what the
		' procedure receives.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable without a value is sent as DBNull.Value so the parameter is still present and
		' arrives as SQL NULL. For example, p_orgelementid = Nothing binds NULL, while
		' p_orgelementid = 7 binds 7.
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Same null mapping for the date: a missing date reaches the procedure as NULL instead of
		' being left out of the call.
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' InputOutput lets the caller seed @error and receive the procedure's message in the same
		' parameter; AnsiString maps it to a non-Unicode string type.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Setting the size after AddParameter depends on the parameter already existing under this
		' exact name. It fixes the output buffer at 4000 characters, whatever the length of the
		' value passed in.
		cmd.Parameters("@error").Size = 4000
		' @debug follows the same pattern: Nothing sends NULL and leaves any default handling to
		' the procedure.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			' The timeout comes from configuration, so a long-running report is limited by that
			' shared setting and not by the provider's default.
			cmd.CommandTimeout = EntLibExtensions.ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			' Without a transaction, the data block opens a connection for this call. With one,
			' the command is enlisted on the transaction's connection so it shares its scope.
			If (transaction Is Nothing) Then
				dataSetValue = db.ExecuteDataSet(cmd)
			Else
				dataSetValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' Output values exist only after execution. The DBNull check keeps the caller's
			' earlier return_value when the procedure produced none, instead of overwriting it
			' with DBNull.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' The @error text is copied back only when non-null. For example, a caller passing ""
			' whose procedure never sets @error still sees "".
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return dataSetValue
		Catch ex As Exception


			' The exception propagates to the caller, and the Finally block below still runs
			' before it leaves this method.
			Throw ex
		Finally
			' The connection is closed only when this method owns it, meaning no transaction was
			' given and the connection is still open. A transaction's connection stays open so the
			' caller can run more work and then commit or roll back.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock"
	''' <summary>
	''' No transaction and the default connection string; both are passed as Nothing to the full
	''' overload.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string without a transaction; an empty name still falls back to the
	''' configured default.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Transaction-bound call on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(transaction, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
	End Function

	Public Shared Function pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(EntLibExtensions.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetStatementOfFurnitureFixturesAndComputerBlock")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' An account head with no value is sent as NULL, so the procedure sees the parameter even
		' when the caller gives no filter.
		If p_accounthead.HasValue Then
			db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
		Else
			db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is both input and output here as well, so a value seeded by the caller reaches
		' the procedure.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			' The configured timeout applies to this report just as it does to the others.
			cmd.CommandTimeout = EntLibExtensions.ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If (transaction Is Nothing) Then
				dataSetValue = db.ExecuteDataSet(cmd)
			Else
				dataSetValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' Reading @RETURN_VALUE works only after ExecuteDataSet has run the procedure; before
			' that it still holds its input value.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return dataSetValue
		Catch ex As Exception


			Throw ex
		Finally
			' Same ownership rule as above: only a connection opened for this call is closed, and
			' the check for an open state avoids closing one twice.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors"
	''' <summary>
	''' Convenience overload with no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Runs on a named connection string outside any transaction.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(transaction, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full implementation. It takes the same arguments as the furniture statement call and differs
	''' only in the procedure it invokes.
	''' </summary>
	Public Shared Function pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounthead As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(EntLibExtensions.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetStatementOfSittingAllowancePaidToDirectors")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @p_AccountHead is optional. Nothing becomes SQL NULL, and 12 would be sent as 12.
		If p_accounthead.HasValue Then
			db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
		Else
			db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The @error value the caller passes in is the procedure's starting value for its error
		' text.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The 4000-character size lets the procedure return a message longer than the value passed
		' in.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			cmd.CommandTimeout = EntLibExtensions.ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If (transaction Is Nothing) Then
				dataSetValue = db.ExecuteDataSet(cmd)
			Else
				dataSetValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' return_value is set only from a non-null RETURN status, so a failed call leaves it
			' as the caller had it.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' CStr turns the output object into a String once DBNull has been ruled out.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return dataSetValue
		Catch ex As Exception


			Throw ex
		Finally
			' A connection belonging to a caller's transaction is never closed here, even after an
			' exception.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "pr_ms_r_getAWClassificationOfAdvances"
	''' <summary>
	''' No transaction and the default connection; the account type is passed straight through.
	''' </summary>
	Public Shared Function pr_ms_r_getAWClassificationOfAdvances(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_getAWClassificationOfAdvances(Nothing, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string without a transaction.
	''' </summary>
	Public Shared Function pr_ms_r_getAWClassificationOfAdvances(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_ms_r_getAWClassificationOfAdvances(Nothing, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Transaction-bound variant on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_getAWClassificationOfAdvances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_getAWClassificationOfAdvances(transaction, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, Nothing)
	End Function

	Public Shared Function pr_ms_r_getAWClassificationOfAdvances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(EntLibExtensions.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_getAWClassificationOfAdvances")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Missing organisation element ids are sent as NULL, and supplied ones are sent as Int32.
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The account type follows the same rule: Nothing sends NULL, and a value such as 3 is
		' sent as 3.
		If p_accounttype.HasValue Then
			db.AddParameter(cmd, "@p_AccountType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype)
		Else
			db.AddParameter(cmd, "@p_AccountType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' This InputOutput parameter carries the caller's @error value in and the procedure's
		' message out.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			' The command timeout comes from shared configuration, so changing it there affects
			' every procedure in this class.
			cmd.CommandTimeout = EntLibExtensions.ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If (transaction Is Nothing) Then
				dataSetValue = db.ExecuteDataSet(cmd)
			Else
				dataSetValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' The output is read back only after the DataSet has been filled, so return_value
			' reflects this execution.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return dataSetValue
		Catch ex As Exception


			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied and it is still open.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "pr_ms_r_getAWClassificationOfDeposits"
	''' <summary>
	''' Default connection, no transaction; everything else is forwarded unchanged.
	''' </summary>
	Public Shared Function pr_ms_r_getAWClassificationOfDeposits(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_getAWClassificationOfDeposits(Nothing, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string, no transaction.
	''' </summary>
	Public Shared Function pr_ms_r_getAWClassificationOfDeposits(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_ms_r_getAWClassificationOfDeposits(Nothing, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_getAWClassificationOfDeposits(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_getAWClassificationOfDeposits(transaction, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, Nothing)
	End Function

	Public Shared Function pr_ms_r_getAWClassificationOfDeposits(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(EntLibExtensions.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_getAWClassificationOfDeposits")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A missing account type becomes SQL NULL rather than zero, so the procedure can tell "not
		' given" apart from 0.
		If p_accounttype.HasValue Then
			db.AddParameter(cmd, "@p_AccountType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype)
		Else
			db.AddParameter(cmd, "@p_AccountType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The output size must be set after @error is added, because the lookup is by name.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			cmd.CommandTimeout = EntLibExtensions.ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If (transaction Is Nothing) Then
				dataSetValue = db.ExecuteDataSet(cmd)
			Else
				dataSetValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' A DBNull return status leaves return_value as it was before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return dataSetValue
		Catch ex As Exception


			Throw ex
		Finally
			' Closing here applies only to the connection the data block opened for this call.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "pr_ms_r_getAccountOfOtherBankDetails"
	''' <summary>
	''' No transaction and the default connection string; account type and date are passed straight
	''' through.
	''' </summary>
	Public Shared Function pr_ms_r_getAccountOfOtherBankDetails(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_ms_r_getAccountOfOtherBankDetails(Nothing, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string outside a transaction; Nothing or "" falls back to the configured
	''' default name.
	''' </summary>
	Public Shared Function pr_ms_r_getAccountOfOtherBankDetails(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accounttype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_ms_r_getAccountOfOtherBankDetails(Nothing, return_value, p_orgelementid, p_date, p_accounttype, [error], debug, connectionStringName)
	End Function

#End Region

End Class
