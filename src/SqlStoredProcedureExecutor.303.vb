Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor 

	#Region "pr_x_r_GetUserDefndODLetter"

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserDefndODLetter'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_asondate">Required System.Nullable`1[System.DateTime] value for P_AsOnDate parameter.</param>
	''' <param name="p_odlettertemplateid">Required System.Nullable`1[System.Int32] value for P_ODLetterTemplateId parameter.</param>
	''' <param name="p_orgelementid">Required System.Nullable`1[System.Int32] value for P_OrgElementId parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_AccountHeadId parameter.</param>
	''' <param name="p_fromaccountid">Required System.Nullable`1[System.Int32] value for P_FromAccountId parameter.</param>
	''' <param name="p_toaccountid">Required System.Nullable`1[System.Int32] value for P_ToAccountId parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetUserDefndODLetter( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_asondate As Nullable(Of Date), _
		ByVal p_odlettertemplateid As Nullable(Of Integer), _
		ByVal p_orgelementid As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_fromaccountid As Nullable(Of Integer), _
		ByVal p_toaccountid As Nullable(Of Integer), _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet
		' Without a transaction, the full overload opens and closes its own connection for this
		' one call.
		Return pr_x_r_GetUserDefndODLetter(Nothing, return_value, p_asondate, p_odlettertemplateid, p_orgelementid, p_accountheadid, p_fromaccountid, p_toaccountid, debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserDefndODLetter'.
	''' </summary>
	''' <param name="transaction">A valid Transaction object.</param>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_asondate">Required System.Nullable`1[System.DateTime] value for P_AsOnDate parameter.</param>
	''' <param name="p_odlettertemplateid">Required System.Nullable`1[System.Int32] value for P_ODLetterTemplateId parameter.</param>
	''' <param name="p_orgelementid">Required System.Nullable`1[System.Int32] value for P_OrgElementId parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_AccountHeadId parameter.</param>
	''' <param name="p_fromaccountid">Required System.Nullable`1[System.Int32] value for P_FromAccountId parameter.</param>
	''' <param name="p_toaccountid">Required System.Nullable`1[System.Int32] value for P_ToAccountId parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>	
	Public Shared Function pr_x_r_GetUserDefndODLetter( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_asondate As Nullable(Of Date), _
		ByVal p_odlettertemplateid As Nullable(Of Integer), _
		ByVal p_orgelementid As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_fromaccountid As Nullable(Of Integer), _
		ByVal p_toaccountid As Nullable(Of Integer), _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' This overload always passes Nothing as the connection name. The name only selects the
		' Database object that builds the command; execution goes through the transaction's
		' connection.
		Return pr_x_r_GetUserDefndODLetter(transaction, return_value, p_asondate, p_odlettertemplateid, p_orgelementid, p_accountheadid, p_fromaccountid, p_toaccountid, debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserDefndODLetter'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_asondate">Required System.Nullable`1[System.DateTime] value for P_AsOnDate parameter.</param>
	''' <param name="p_odlettertemplateid">Required System.Nullable`1[System.Int32] value for P_ODLetterTemplateId parameter.</param>
	''' <param name="p_orgelementid">Required System.Nullable`1[System.Int32] value for P_OrgElementId parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_AccountHeadId parameter.</param>
	''' <param name="p_fromaccountid">Required System.Nullable`1[System.Int32] value for P_FromAccountId parameter.</param>
	''' <param name="p_toaccountid">Required System.Nullable`1[System.Int32] value for P_ToAccountId parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetUserDefndODLetter( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_asondate As Nullable(Of Date), _
		ByVal p_odlettertemplateid As Nullable(Of Integer), _
		ByVal p_orgelementid As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_fromaccountid As Nullable(Of Integer), _
		ByVal p_toaccountid As Nullable(Of Integer), _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet

		Dim db As Database
		' Nothing or an empty name falls back to the default connection name from ConfigManager.
		' Any other name must exist in configuration, or CreateDatabase fails before a command is
		' built.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Parameter names must match the names declared on the procedure, because stored procedure
		' parameters are bound by name.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetUserDefndODLetter")
		' A ReturnValue parameter is never sent to the procedure. The caller's return_value only
		' seeds it until the real code is read back after execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A missing value is sent as an explicit SQL NULL, not left out. So a default declared on
		' the procedure parameter never applies.
		If p_asondate.HasValue = True Then
			db.AddParameter(cmd, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(cmd, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_odlettertemplateid.HasValue = True Then
			db.AddParameter(cmd, "@p_ODLetterTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_odlettertemplateid)
		Else
			db.AddParameter(cmd, "@p_ODLetterTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_orgelementid.HasValue = True Then
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountheadid.HasValue = True Then
			db.AddParameter(cmd, "@P_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@P_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_fromaccountid.HasValue = True Then
			db.AddParameter(cmd, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
		Else
			db.AddParameter(cmd, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_toaccountid.HasValue = True Then
			db.AddParameter(cmd, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
		Else
			db.AddParameter(cmd, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' An absent debug flag goes as SQL NULL, not as False.
		If debug.HasValue = True Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Dim ReturnValue As System.Data.DataSet
		Try
			' Every procedure in this class takes its timeout from the same configured value. A
			' report that runs longer fails with an exception and returns no DataSet.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ReturnValue = db.ExecuteDataSet(cmd)
			Else
				' With a transaction, ExecuteDataSet runs the command on that transaction's
				' connection. The procedure therefore runs against that connection's database,
				' whatever connection name was used to build db above.
				ReturnValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' The return code is read only after ExecuteDataSet has consumed every result set,
			' because SQL Server sends output and return values after the last one. return_value
			' is overwritten only when a value came back, so a caller testing it afterwards should
			' reset it before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If

			' The DataSet holds one table per result set, in the order the procedure returns them.
			Return ReturnValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when this method ran without a transaction. With
			' a transaction, the connection belongs to the caller and must stay open so that the
			' caller can run more commands and then commit or roll back.
			If transaction Is Nothing Then
				' Checking for an attached, open connection first keeps this from closing one that
				' was never opened or is already closed.
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

	#End Region
	#Region "pr_x_r_GetUserName"

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserName'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetUserName( _
		ByRef return_value As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Runs with no transaction against the default connection name.
		Return pr_x_r_GetUserName(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserName'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetUserName( _
		ByRef return_value As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet
		' Runs with no transaction, so the call gets its own connection that is closed when it
		' ends.
		Return pr_x_r_GetUserName(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserName'.
	''' </summary>
	''' <param name="transaction">A valid Transaction object.</param>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>	
	Public Shared Function pr_x_r_GetUserName( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Passes Nothing as the connection name, since execution uses the transaction's
		' connection.
		Return pr_x_r_GetUserName(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetUserName'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetUserName( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet

		Dim db As Database
		' Nothing or an empty name falls back to the default connection name from ConfigManager.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetUserName")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' InputOutput means the caller's current text goes in as the starting value of @error, and
		' the procedure may replace it.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An output string needs a size. 4000 caps what the procedure can hand back, and a longer
		' message reaches the caller cut to that length.
		cmd.Parameters("@error").Size = 4000
		' An absent debug flag goes as SQL NULL, not as False.
		If debug.HasValue = True Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Dim ReturnValue As System.Data.DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ReturnValue = db.ExecuteDataSet(cmd)
			Else
				ReturnValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' The return code is read only after every result set has been consumed, because SQL
			' Server sends it after the last one.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' If the procedure leaves @error NULL, the caller's [error] keeps whatever it held
			' before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If

			Return ReturnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

	#End Region
	#Region "pr_x_r_GetVacantLockerList"

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetVacantLockerList'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_lockertypeid">Required System.Nullable`1[System.Int32] value for P_LockerTypeId parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetVacantLockerList( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_lockertypeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Runs with no transaction against the default connection name.
		Return pr_x_r_GetVacantLockerList(Nothing, return_value, p_lockertypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetVacantLockerList'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_lockertypeid">Required System.Nullable`1[System.Int32] value for P_LockerTypeId parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetVacantLockerList( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_lockertypeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet
		' Runs with no transaction, so the call gets its own connection that is closed when it
		' ends.
		Return pr_x_r_GetVacantLockerList(Nothing, return_value, p_lockertypeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetVacantLockerList'.
	''' </summary>
	''' <param name="transaction">A valid Transaction object.</param>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_lockertypeid">Required System.Nullable`1[System.Int32] value for P_LockerTypeId parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>	
	Public Shared Function pr_x_r_GetVacantLockerList( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_lockertypeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Passes Nothing as the connection name, since execution uses the transaction's
		' connection.
		Return pr_x_r_GetVacantLockerList(transaction, return_value, p_lockertypeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_GetVacantLockerList'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_lockertypeid">Required System.Nullable`1[System.Int32] value for P_LockerTypeId parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_GetVacantLockerList( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_lockertypeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet

		Dim db As Database
		' Nothing or an empty name falls back to the default connection name from ConfigManager.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetVacantLockerList")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An absent locker type is sent as SQL NULL rather than omitted.
		If p_lockertypeid.HasValue = True Then
			db.AddParameter(cmd, "@p_LockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockertypeid)
		Else
			db.AddParameter(cmd, "@p_LockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' InputOutput means the caller's current text goes in as the starting value of @error, and
		' the procedure may replace it within the 4000-character size set next.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue = True Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Dim ReturnValue As System.Data.DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ReturnValue = db.ExecuteDataSet(cmd)
			Else
				ReturnValue = db.ExecuteDataSet(cmd, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' If the procedure leaves @error NULL, the caller's [error] keeps its value from
			' before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If

			Return ReturnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

	#End Region
	#Region "pr_x_r_Gettransactionamount"

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_Gettransactionamount'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_type">Required System.String value for P_Type parameter.</param>
	''' <param name="p_accountheadid">Required System.String value for P_AccountHeadid parameter.</param>
	''' <param name="p_transactiondate">Required System.String value for P_TransactionDate parameter.</param>
	''' <param name="p_case">Required System.String value for P_Case parameter.</param>
	''' <param name="error">Required System.String value for ERROR parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_Gettransactionamount( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_type As String, _
		ByVal p_accountheadid As String, _
		ByVal p_transactiondate As String, _
		ByVal p_case As String, _
		ByVal [error] As String _
	) As System.Data.DataSet
		' [error] is ByVal in every overload of this procedure, so callers cannot receive a
		' message through it.
		Return pr_x_r_Gettransactionamount(Nothing, return_value, p_type, p_accountheadid, p_transactiondate, p_case, [error], Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_Gettransactionamount'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_type">Required System.String value for P_Type parameter.</param>
	''' <param name="p_accountheadid">Required System.String value for P_AccountHeadid parameter.</param>
	''' <param name="p_transactiondate">Required System.String value for P_TransactionDate parameter.</param>
	''' <param name="p_case">Required System.String value for P_Case parameter.</param>
	''' <param name="error">Required System.String value for ERROR parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_Gettransactionamount( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_type As String, _
		ByVal p_accountheadid As String, _
		ByVal p_transactiondate As String, _
		ByVal p_case As String, _
		ByVal [error] As String, _
		ByVal connectionStringName As String _
	) As System.Data.DataSet
		' Runs with no transaction, so the call gets its own connection that is closed when it
		' ends.
		Return pr_x_r_Gettransactionamount(Nothing, return_value, p_type, p_accountheadid, p_transactiondate, p_case, [error], connectionStringName)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_Gettransactionamount'.
	''' </summary>
	''' <param name="transaction">A valid Transaction object.</param>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_type">Required System.String value for P_Type parameter.</param>
	''' <param name="p_accountheadid">Required System.String value for P_AccountHeadid parameter.</param>
	''' <param name="p_transactiondate">Required System.String value for P_TransactionDate parameter.</param>
	''' <param name="p_case">Required System.String value for P_Case parameter.</param>
	''' <param name="error">Required System.String value for ERROR parameter.</param>
	''' <returns>The resulting DataSet.</returns>	
	Public Shared Function pr_x_r_Gettransactionamount( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_type As String, _
		ByVal p_accountheadid As String, _
		ByVal p_transactiondate As String, _
		ByVal p_case As String, _
		ByVal [error] As String _
	) As System.Data.DataSet
		' Passes Nothing as the connection name, since execution uses the transaction's
		' connection.
		Return pr_x_r_Gettransactionamount(transaction, return_value, p_type, p_accountheadid, p_transactiondate, p_case, [error], Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_Gettransactionamount'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_type">Required System.String value for P_Type parameter.</param>
	''' <param name="p_accountheadid">Required System.String value for P_AccountHeadid parameter.</param>
	''' <param name="p_transactiondate">Required System.String value for P_TransactionDate parameter.</param>
	''' <param name="p_case">Required System.String value for P_Case parameter.</param>
	''' <param name="error">Required System.String value for ERROR parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_Gettransactionamount( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_type As String, _
		ByVal p_accountheadid As String, _
		ByVal p_transactiondate As String, _
		ByVal p_case As String, _
		ByVal [error] As String, _
		ByVal connectionStringName As String _
	) As System.Data.DataSet

		Dim db As Database
		' Nothing or an empty name falls back to the default connection name from ConfigManager.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_Gettransactionamount")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Only Nothing becomes SQL NULL. An empty string is sent as an empty string, which the
		' procedure sees as a different value.
		If p_type Is Nothing = False Then
			db.AddParameter(cmd, "@P_Type", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_type)
		Else
			db.AddParameter(cmd, "@P_Type", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The size applies whether the parameter holds text or DBNull. A longer value is cut
		' before it is sent; for example, a 25-character type arrives as its first 20 characters.
		cmd.Parameters("@P_Type").Size = 20
		If p_accountheadid Is Nothing = False Then
			db.AddParameter(cmd, "@P_AccountHeadid", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@P_AccountHeadid", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' An account head id is sent as text of at most 10 characters. A 12-character value
		' arrives as its first 10.
		cmd.Parameters("@P_AccountHeadid").Size = 10
		If p_transactiondate Is Nothing = False Then
			db.AddParameter(cmd, "@p_TransactionDate", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else
			db.AddParameter(cmd, "@p_TransactionDate", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The transaction date travels as text of at most 30 characters. Its format is whatever
		' the procedure parses, and nothing here checks it.
		cmd.Parameters("@p_TransactionDate").Size = 30
		If p_case Is Nothing = False Then
			db.AddParameter(cmd, "@P_Case", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_case)
		Else
			db.AddParameter(cmd, "@P_Case", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Up to 1000 characters of P_Case are sent; anything beyond that is cut.
		cmd.Parameters("@P_Case").Size = 1000
		If [error] Is Nothing = False Then
			' Here @ERROR is input only and [error] is taken ByVal in every overload. Anything the
			' procedure writes to it never reaches the caller; only the return code and the result
			' sets come back.
			db.AddParameter(cmd, "@ERROR", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, [error])
		Else
			db.AddParameter(cmd, "@ERROR", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The 1000-character limit also caps the input text sent in @ERROR.
		cmd.Parameters("@ERROR").Size = 1000

		Dim ReturnValue As System.Data.DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ReturnValue = db.ExecuteDataSet(cmd)
			Else
				ReturnValue = db.ExecuteDataSet(cmd, transaction)
			End If

			' Only the return code is read back; this procedure has no output parameter.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If

			Return ReturnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

	#End Region
	#Region "pr_x_r_NPADetailedProvision"

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_NPADetailedProvision'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_accountHeadId parameter.</param>
	''' <param name="p_npaclassmasterid">Required System.Nullable`1[System.Int32] value for P_NPAClassMasterId parameter.</param>
	''' <param name="p_npadate">Required System.Nullable`1[System.DateTime] value for P_NPADate parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_NPADetailedProvision( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_npaclassmasterid As Nullable(Of Integer), _
		ByVal p_npadate As Nullable(Of Date), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Runs with no transaction against the default connection name.
		Return pr_x_r_NPADetailedProvision(Nothing, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_NPADetailedProvision'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_accountHeadId parameter.</param>
	''' <param name="p_npaclassmasterid">Required System.Nullable`1[System.Int32] value for P_NPAClassMasterId parameter.</param>
	''' <param name="p_npadate">Required System.Nullable`1[System.DateTime] value for P_NPADate parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_NPADetailedProvision( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_npaclassmasterid As Nullable(Of Integer), _
		ByVal p_npadate As Nullable(Of Date), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet
		' Runs with no transaction, so the call gets its own connection that is closed when it
		' ends.
		Return pr_x_r_NPADetailedProvision(Nothing, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_NPADetailedProvision'.
	''' </summary>
	''' <param name="transaction">A valid Transaction object.</param>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_accountHeadId parameter.</param>
	''' <param name="p_npaclassmasterid">Required System.Nullable`1[System.Int32] value for P_NPAClassMasterId parameter.</param>
	''' <param name="p_npadate">Required System.Nullable`1[System.DateTime] value for P_NPADate parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>	
	Public Shared Function pr_x_r_NPADetailedProvision( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_npaclassmasterid As Nullable(Of Integer), _
		ByVal p_npadate As Nullable(Of Date), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Passes Nothing as the connection name, since execution uses the transaction's
		' connection.
		Return pr_x_r_NPADetailedProvision(transaction, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_NPADetailedProvision'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_accountheadid">Required System.Nullable`1[System.Int32] value for P_accountHeadId parameter.</param>
	''' <param name="p_npaclassmasterid">Required System.Nullable`1[System.Int32] value for P_NPAClassMasterId parameter.</param>
	''' <param name="p_npadate">Required System.Nullable`1[System.DateTime] value for P_NPADate parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_NPADetailedProvision( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_accountheadid As Nullable(Of Integer), _
		ByVal p_npaclassmasterid As Nullable(Of Integer), _
		ByVal p_npadate As Nullable(Of Date), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet

		Dim db As Database
		' Nothing or an empty name falls back to the default connection name from ConfigManager.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_NPADetailedProvision")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An absent account head, class or date is sent as SQL NULL, so the procedure's own
		' defaults are not used.
		If p_accountheadid.HasValue = True Then
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_npaclassmasterid.HasValue = True Then
			db.AddParameter(cmd, "@p_NPAClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_npaclassmasterid)
		Else
			db.AddParameter(cmd, "@p_NPAClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_npadate.HasValue = True Then
			db.AddParameter(cmd, "@p_NPADate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_npadate)
		Else
			db.AddParameter(cmd, "@p_NPADate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' InputOutput means the caller's current text goes in as the starting value of @error, and
		' the procedure may replace it within the 4000-character size set next.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue = True Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Dim ReturnValue As System.Data.DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ReturnValue = db.ExecuteDataSet(cmd)
			Else
				ReturnValue = db.ExecuteDataSet(cmd, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' If the procedure leaves @error NULL, the caller's [error] keeps its value from
			' before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If

			Return ReturnValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

	#End Region
	#Region "pr_x_r_OBCIBCRealised"

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_OBCIBCRealised'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_asondate">Required System.Nullable`1[System.DateTime] value for P_AsOnDate parameter.</param>
	''' <param name="p_ibcobcflag">Required System.Nullable`1[System.Boolean] value for P_IBCOBCFlag parameter.</param>
	''' <param name="p_drawnbank">Required System.String value for P_DrawnBank parameter.</param>
	''' <param name="p_place">Required System.String value for P_Place parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_OBCIBCRealised( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_asondate As Nullable(Of Date), _
		ByVal p_ibcobcflag As Nullable(Of Boolean), _
		ByVal p_drawnbank As String, _
		ByVal p_place As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Routes to the full overload with no transaction and the default connection name.
		Return pr_x_r_OBCIBCRealised(Nothing, return_value, p_asondate, p_ibcobcflag, p_drawnbank, p_place, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_OBCIBCRealised'.
	''' </summary>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_asondate">Required System.Nullable`1[System.DateTime] value for P_AsOnDate parameter.</param>
	''' <param name="p_ibcobcflag">Required System.Nullable`1[System.Boolean] value for P_IBCOBCFlag parameter.</param>
	''' <param name="p_drawnbank">Required System.String value for P_DrawnBank parameter.</param>
	''' <param name="p_place">Required System.String value for P_Place parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>
	Public Shared Function pr_x_r_OBCIBCRealised( _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_asondate As Nullable(Of Date), _
		ByVal p_ibcobcflag As Nullable(Of Boolean), _
		ByVal p_drawnbank As String, _
		ByVal p_place As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String _
	) As System.Data.DataSet
		' Routes to the full overload with no transaction and the given connection name.
		Return pr_x_r_OBCIBCRealised(Nothing, return_value, p_asondate, p_ibcobcflag, p_drawnbank, p_place, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Executes the Sql StoredProcedure 'pr_x_r_OBCIBCRealised'.
	''' </summary>
	''' <param name="transaction">A valid Transaction object.</param>
	''' <param name="return_value">Required System.Nullable`1[System.Int32] value for Return_value parameter.</param>
	''' <param name="p_asondate">Required System.Nullable`1[System.DateTime] value for P_AsOnDate parameter.</param>
	''' <param name="p_ibcobcflag">Required System.Nullable`1[System.Boolean] value for P_IBCOBCFlag parameter.</param>
	''' <param name="p_drawnbank">Required System.String value for P_DrawnBank parameter.</param>
	''' <param name="p_place">Required System.String value for P_Place parameter.</param>
	''' <param name="error">Required System.String value for Error parameter.</param>
	''' <param name="debug">Required System.Nullable`1[System.Boolean] value for Debug parameter.</param>
	''' <returns>The resulting DataSet.</returns>	
	Public Shared Function pr_x_r_OBCIBCRealised( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_asondate As Nullable(Of Date), _
		ByVal p_ibcobcflag As Nullable(Of Boolean), _
		ByVal p_drawnbank As String, _
		ByVal p_place As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean) _
	) As System.Data.DataSet
		' Routes to the full overload with the caller's transaction and Nothing as the connection
		' name.
		Return pr_x_r_OBCIBCRealised(transaction, return_value, p_asondate, p_ibcobcflag, p_drawnbank, p_place, [error], debug, Nothing)
	End Function

#End Region
End Class
