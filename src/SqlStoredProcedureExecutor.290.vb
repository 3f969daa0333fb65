' Runs reporting stored procedures through Enterprise Library's Database object. Each result comes
' back as a DataSet, together with the procedure's integer return code and an error text. Each
' procedure has a family of overloads: the shorter ones only supply Nothing for the transaction
' and/or the connection string name and forward to the full overload. The full overload picks the
' database, adds parameters one by one, executes, and copies output values back into the caller's
' ByRef arguments. Unset nullable inputs go to the server as SQL NULL, and the command timeout
' comes from ConfigManager. A connection is closed here only when no transaction was passed,
' because a transaction's connection stays with the caller.
Option Strict Off

Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


	'/// <summary>
	'///     Executes pr_x_r_GetChequeBookRegister sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetChequeBookRegister _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_accountid As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_fromchequeno As Int32? _
			, ByVal p_tochequeno As Int32? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 

		' Either the configured default database or the named one is created. A Nothing or empty
		' name falls back to ConfigManager.ConnectionStringName, so the overloads that forward
		' Nothing always reach that default.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			' Reached by every forwarding overload that passes Nothing for connectionStringName,
			' and by any caller passing an empty string.
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' Any non-empty name is used as given; it must match a configured connection string or
			' database creation fails before any command is built.
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetChequeBookRegister")

		' add RETURN_VALUE parameter
		Db.AddParameter( cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' add InParam as input parameter
		If p_accountid IsNot Nothing Then
			' VB identifiers are case-insensitive, so Db here is the same local db chosen above.
			' For example, p_accountid = 12 is boxed as the Int32 12 and sent as-is.
			Db.AddParameter( cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			' A Nothing argument is sent as DBNull.Value, so the procedure receives an explicit
			' SQL NULL for the filter rather than a parameter with no value at all.
			Db.AddParameter( cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_fromdate IsNot Nothing Then
			' The DateTime is passed whole, time part included; any date-only trimming is left to
			' the procedure.
			Db.AddParameter( cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			Db.AddParameter( cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_todate IsNot Nothing Then
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_fromchequeno IsNot Nothing Then
			' The cheque-number range goes to the procedure as two independent values; nothing
			' here checks that from is not greater than to, or that both are supplied together.
			Db.AddParameter( cmd, "@p_FromChequeNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromchequeno)
		Else
			Db.AddParameter( cmd, "@p_FromChequeNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_tochequeno IsNot Nothing Then
			Db.AddParameter( cmd, "@p_ToChequeNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tochequeno)
		Else
			Db.AddParameter( cmd, "@p_ToChequeNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add error as inputoutput parameter
		Db.AddParameter( cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An InputOutput string parameter needs an explicit size for the provider to return text.
		' 4000 is the longest message that can come back in [error], and a Nothing [error] still
		' gets this size.
		cmd.Parameters("@error").Size = 4000

		' add InParam as input parameter
		If debug IsNot Nothing Then
			' Sent after @error, as the last parameter. The name must match the procedure's own
			' parameter, because parameters are matched by name.
			Db.AddParameter( cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter( cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Parameter building sits outside the Try because no connection is open yet; only
		' execution, which can leave a connection open, is guarded by the Finally below.
		Try
			' The timeout is set per call from configuration; a value of 0 would let the command
			' wait without limit.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute
			Dim returnValue As DataSet
			' Without a transaction, ExecuteDataSet opens and releases its own connection. With
			' one, it runs on the transaction's connection, so the query sees that transaction's
			' uncommitted work.
			If transaction Is Nothing Then
				returnValue = Db.ExecuteDataSet(cmd)
			Else
				returnValue = Db.ExecuteDataSet(cmd, transaction)
			End If

			' get return_value
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then _
			   return_value = CType(Db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)

			' get error
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@error"))) Then _
			   [error] = CType(Db.GetParameterValue(cmd, "@error"), String)

			' return
			Return returnValue
		Catch ex As Exception
			' On failure the ByRef return_value and [error] keep whatever the caller passed in,
			' because they are reassigned only after a successful execute.
			Throw ex
		Finally
			' The connection is closed only when this method owns it; with a transaction the
			' connection is left open so the caller can commit or roll back. The Nothing check
			' guards the case where no connection was attached.
			If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetChequeClearingDetail sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetChequeClearingDetail _
	( _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_isshowonlotcreationdate As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Forwards with no transaction and no connection name, so the call runs standalone on the
		' default database. return_value and [error] pass through ByRef, so the full overload's
		' outputs reach the caller.
		Dim returnValue As DataSet = pr_x_r_GetChequeClearingDetail _
		 ( _
			Nothing, _
			 return_value, _
			 p_date, _
			 p_todate, _
			 p_isshowonlotcreationdate, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetChequeClearingDetail sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetChequeClearingDetail _
	( _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_isshowonlotcreationdate As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 
		' Same as the overload above, but the given connection name selects the database; an empty
		' name still falls back to the default.
		Dim returnValue As DataSet = pr_x_r_GetChequeClearingDetail _
		 ( _
			Nothing, _
			 return_value, _
			 p_date, _
			 p_todate, _
			 p_isshowonlotcreationdate, _
			 [error], _
			 debug, _
			 connectionStringName 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetChequeClearingDetail sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetChequeClearingDetail _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_isshowonlotcreationdate As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Joins the caller's transaction on the default database. The caller must keep the
		' transaction's connection open until this returns.
		Dim returnValue As DataSet = pr_x_r_GetChequeClearingDetail _
		 ( _
			transaction, _
			 return_value, _
			 p_date, _
			 p_todate, _
			 p_isshowonlotcreationdate, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetChequeClearingDetail sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetChequeClearingDetail _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_isshowonlotcreationdate As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 

		' Full overload that all other GetChequeClearingDetail forms call. It follows the same
		' create, bind, execute and read-back order as the cheque book register method.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetChequeClearingDetail")

		' add RETURN_VALUE parameter
		Db.AddParameter( cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' add InParam as input parameter
		If p_date IsNot Nothing Then
			' p_date and p_todate are sent independently; a Nothing on either side becomes NULL,
			' and how an open-ended range is read is up to the procedure.
			Db.AddParameter( cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			Db.AddParameter( cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_todate IsNot Nothing Then
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_isshowonlotcreationdate IsNot Nothing Then
			' Nothing, True and False are three distinct cases: True and False are sent as bit
			' values, and Nothing as NULL.
			Db.AddParameter( cmd, "@p_IsShowOnLotCreationDate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowonlotcreationdate)
		Else
			Db.AddParameter( cmd, "@p_IsShowOnLotCreationDate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add error as inputoutput parameter
		Db.AddParameter( cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Sizing by name works only because "@error" was just added; renaming the parameter in one
		' place without the other makes this lookup fail.
		cmd.Parameters("@error").Size = 4000

		' add InParam as input parameter
		If debug IsNot Nothing Then
			Db.AddParameter( cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter( cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' Set inside the Try, so a failure here still runs the Finally.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute
			Dim returnValue As DataSet
			' The transaction passed in decides both the connection used and whether the Finally
			' may close it.
			If transaction Is Nothing Then
				returnValue = Db.ExecuteDataSet(cmd)
			Else
				returnValue = Db.ExecuteDataSet(cmd, transaction)
			End If

			' get return_value
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then _
			   return_value = CType(Db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)

			' get error
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@error"))) Then _
			   [error] = CType(Db.GetParameterValue(cmd, "@error"), String)

			' return
			Return returnValue
		Catch ex As Exception
			' The exception is rethrown unchanged in kind; no output values are copied on this
			' path.
			Throw ex
		Finally
			' When a caller's transaction is present this block does nothing, so that
			' transaction's connection is never closed here.
			If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetClientTransactionStatement sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetClientTransactionStatement _
	( _
			ByRef return_value As Int32? _
			, ByVal p_agentid As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Standalone call on the default database: no transaction, and Nothing for the connection
		' name.
		Dim returnValue As DataSet = pr_x_r_GetClientTransactionStatement _
		 ( _
			Nothing, _
			 return_value, _
			 p_agentid, _
			 p_fromdate, _
			 p_todate, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetClientTransactionStatement sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetClientTransactionStatement _
	( _
			ByRef return_value As Int32? _
			, ByVal p_agentid As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 
		' The named connection is used without a transaction; the connection is opened and closed
		' within the call.
		Dim returnValue As DataSet = pr_x_r_GetClientTransactionStatement _
		 ( _
			Nothing, _
			 return_value, _
			 p_agentid, _
			 p_fromdate, _
			 p_todate, _
			 [error], _
			 debug, _
			 connectionStringName 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetClientTransactionStatement sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetClientTransactionStatement _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_agentid As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Runs inside the caller's transaction on the default database, so no connection is closed
		' by this call.
		Dim returnValue As DataSet = pr_x_r_GetClientTransactionStatement _
		 ( _
			transaction, _
			 return_value, _
			 p_agentid, _
			 p_fromdate, _
			 p_todate, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetClientTransactionStatement sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetClientTransactionStatement _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_agentid As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 

		' Full overload for GetClientTransactionStatement. It filters by agent and date range, and
		' every other overload of this name ends here.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetClientTransactionStatement")

		' add RETURN_VALUE parameter
		Db.AddParameter( cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' add InParam as input parameter
		If p_agentid IsNot Nothing Then
			' A Nothing agent id is sent as NULL; whether that means all agents or none is decided
			' by the procedure.
			Db.AddParameter( cmd, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
		Else
			Db.AddParameter( cmd, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_fromdate IsNot Nothing Then
			Db.AddParameter( cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			Db.AddParameter( cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_todate IsNot Nothing Then
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add error as inputoutput parameter
		Db.AddParameter( cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		' add InParam as input parameter
		If debug IsNot Nothing Then
			' This procedure's debug flag is bound as "@Debug"; the name string must match the
			' procedure's declared parameter.
			Db.AddParameter( cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter( cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The same configured timeout applies to every procedure in this class.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute
			Dim returnValue As DataSet
			If transaction Is Nothing Then
				returnValue = Db.ExecuteDataSet(cmd)
			Else
				' With a transaction, the DataSet reflects data as seen inside that transaction,
				' including rows it has changed but not committed.
				returnValue = Db.ExecuteDataSet(cmd, transaction)
			End If

			' get return_value
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then _
			   return_value = CType(Db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)

			' get error
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@error"))) Then _
			   [error] = CType(Db.GetParameterValue(cmd, "@error"), String)

			' return
			Return returnValue
		Catch ex As Exception
			Throw ex
		Finally
			' Closing here covers the case where the connection was opened for this call but
			' execution threw.
			If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftPayableDayBook sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftPayableDayBook _
	( _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ddnumber As Int32? _
			, ByVal p_rowsperpage As Byte? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Standalone form for GetDemandDraftPayableDayBook; all eight report arguments are
		' forwarded in the same order.
		Dim returnValue As DataSet = pr_x_r_GetDemandDraftPayableDayBook _
		 ( _
			Nothing, _
			 return_value, _
			 p_date, _
			 p_todate, _
			 p_banklistid, _
			 p_ddnumber, _
			 p_rowsperpage, _
			 p_ispayorder, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftPayableDayBook sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftPayableDayBook _
	( _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ddnumber As Int32? _
			, ByVal p_rowsperpage As Byte? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 
		' The connection name chooses the database; the transaction is Nothing, so the connection
		' is released after the call.
		Dim returnValue As DataSet = pr_x_r_GetDemandDraftPayableDayBook _
		 ( _
			Nothing, _
			 return_value, _
			 p_date, _
			 p_todate, _
			 p_banklistid, _
			 p_ddnumber, _
			 p_rowsperpage, _
			 p_ispayorder, _
			 [error], _
			 debug, _
			 connectionStringName 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftPayableDayBook sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftPayableDayBook _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ddnumber As Int32? _
			, ByVal p_rowsperpage As Byte? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Uses the default database within the caller's transaction; the caller owns commit,
		' rollback and closing the connection.
		Dim returnValue As DataSet = pr_x_r_GetDemandDraftPayableDayBook _
		 ( _
			transaction, _
			 return_value, _
			 p_date, _
			 p_todate, _
			 p_banklistid, _
			 p_ddnumber, _
			 p_rowsperpage, _
			 p_ispayorder, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftPayableDayBook sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftPayableDayBook _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_date As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ddnumber As Int32? _
			, ByVal p_rowsperpage As Byte? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 

		' Full overload for GetDemandDraftPayableDayBook. It binds two dates, a bank id, a draft
		' number, a page size and a pay-order flag ahead of the error and debug parameters.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' create command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_GetDemandDraftPayableDayBook")

		' add RETURN_VALUE parameter
		Db.AddParameter( cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' add InParam as input parameter
		If p_date IsNot Nothing Then
			' A date of Nothing becomes NULL; the procedure decides what an open start date means.
			Db.AddParameter( cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			Db.AddParameter( cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_todate IsNot Nothing Then
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			Db.AddParameter( cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_banklistid IsNot Nothing Then
			' A bank list id of Nothing is sent as NULL instead of 0, so a real id of 0 can still
			' be told apart from "not given".
			Db.AddParameter( cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
		Else
			Db.AddParameter( cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_ddnumber IsNot Nothing Then
			' The draft number is an Int32 filter; Nothing sends NULL, leaving the procedure to
			' decide whether that means no number filter.
			Db.AddParameter( cmd, "@p_DDNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ddnumber)
		Else
			Db.AddParameter( cmd, "@p_DDNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_rowsperpage IsNot Nothing Then
			' DbType.Byte limits rows per page to 0 through 255. The argument's Byte type already
			' keeps values in range, so 300 cannot be passed.
			Db.AddParameter( cmd, "@p_RowsPerPage", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_rowsperpage)
		Else
			Db.AddParameter( cmd, "@p_RowsPerPage", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add InParam as input parameter
		If p_ispayorder IsNot Nothing Then
			' The pay-order flag is a nullable Boolean; Nothing reaches the procedure as NULL,
			' distinct from False.
			Db.AddParameter( cmd, "@p_IsPayOrder", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ispayorder)
		Else
			Db.AddParameter( cmd, "@p_IsPayOrder", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' add error as inputoutput parameter
		Db.AddParameter( cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' As in the other procedures, up to 4000 characters of error text can come back to the
		' caller.
		cmd.Parameters("@error").Size = 4000

		' add InParam as input parameter
		If debug IsNot Nothing Then
			Db.AddParameter( cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter( cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' Applied just before execution so it covers the ExecuteDataSet call below.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute
			Dim returnValue As DataSet
			If transaction Is Nothing Then
				returnValue = Db.ExecuteDataSet(cmd)
			Else
				' The transaction must belong to the same database that db was created for, or
				' execution fails.
				returnValue = Db.ExecuteDataSet(cmd, transaction)
			End If

			' get return_value
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then _
			   return_value = CType(Db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)

			' get error
			If Not (IsDBNull(Db.GetParameterValue(cmd, "@error"))) Then _
			   [error] = CType(Db.GetParameterValue(cmd, "@error"), String)

			' return
			Return returnValue
		Catch ex As Exception
			' Output arguments are not updated on this path.
			Throw ex
		Finally
			' When no transaction was passed, this method owns the connection and closes it here.
			If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftScheduleSummary sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftScheduleSummary _
	( _
			ByRef return_value As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Standalone form for GetDemandDraftScheduleSummary, forwarding with no transaction and
		' Nothing for the connection name so the configured default is used.
		Dim returnValue As DataSet = pr_x_r_GetDemandDraftScheduleSummary _
		 ( _
			Nothing, _
			 return_value, _
			 p_fromdate, _
			 p_todate, _
			 p_banklistid, _
			 p_ispayorder, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftScheduleSummary sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftScheduleSummary _
	( _
			ByRef return_value As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
			, ByVal connectionStringName As String _
	) As DataSet 
		' Passes the caller's connection name through; a Nothing or empty name still resolves to
		' the configured default.
		Dim returnValue As DataSet = pr_x_r_GetDemandDraftScheduleSummary _
		 ( _
			Nothing, _
			 return_value, _
			 p_fromdate, _
			 p_todate, _
			 p_banklistid, _
			 p_ispayorder, _
			 [error], _
			 debug, _
			 connectionStringName 
		 )

		Return returnValue
	End Function


	'/// <summary>
	'///     Executes pr_x_r_GetDemandDraftScheduleSummary sqlstoredprocedure.
	'/// </summary>
	Overloads _
	Public Shared Function pr_x_r_GetDemandDraftScheduleSummary _
	( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Int32? _
			, ByVal p_fromdate As DateTime? _
			, ByVal p_todate As DateTime? _
			, ByVal p_banklistid As Int32? _
			, ByVal p_ispayorder As Boolean? _
			, ByRef [error] As String _
			, ByVal debug As Boolean? _
	) As DataSet 
		' Forwards the caller's transaction with Nothing for the connection name. return_value and
		' [error] are reassigned by the forwarded call only when it succeeds.
		Dim returnValue As DataSet = pr_x_r_GetDemandDraftScheduleSummary _
		 ( _
			transaction, _
			 return_value, _
			 p_fromdate, _
			 p_todate, _
			 p_banklistid, _
			 p_ispayorder, _
			 [error], _
			 debug, _
			 Nothing 
		 )

		Return returnValue
	End Function

 End Class
