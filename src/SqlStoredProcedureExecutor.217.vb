' Wraps stored procedures as shared functions that return a DataSet, with several public overloads
' per procedure that fill in a Nothing transaction and/or a Nothing connection string name and
' forward to a fuller overload. For the first four procedures, that fuller overload resolves a
' Database through DatabaseFactory and builds a stored-procedure command. It adds a return-value
' parameter, one input per argument (Nothing becomes DBNull), an in/out @error of size 4000 and a
' @debug flag. It then executes, copies @RETURN_VALUE and @error back into the caller's ByRef
' variables, and closes the connection itself only when no transaction was supplied. No state is
' kept between calls; each call creates its own Database and command.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_x_GetAccountsBySearchUtility "

	''' <summary>
	''' Passes Nothing as the transaction, so the call runs on its own connection, which the Finally
	''' block of the full overload closes afterwards; return_value and [error] are passed through
	''' ByRef, so the caller sees the values written back there.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAccountsBySearchUtility(ByRef return_value As System.Nullable(Of Int32), ByVal p_joint As String, ByVal p_gurantor As String, ByVal p_nominee As String, ByVal p_clientid As System.Nullable(Of Int32), ByVal p_oldaccountnumber As String, ByVal p_qualification As String, ByVal p_pan As String, ByVal p_staffnumber As String, ByVal p_address As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAccountsBySearchUtility(Nothing, return_value,p_joint,p_gurantor,p_nominee,p_clientid,p_oldaccountnumber,p_qualification,p_pan,p_staffnumber,p_address,[error],debug,connectionStringName)
		Return returnDataSet
	End Function

	''' <summary>
	''' Passes Nothing as the connection string name, so the full overload falls back to
	''' ConfigManager.ConnectionStringName; the command then runs on the supplied transaction, and
	''' its connection is left open for the caller.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAccountsBySearchUtility(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_joint As String, ByVal p_gurantor As String, ByVal p_nominee As String, ByVal p_clientid As System.Nullable(Of Int32), ByVal p_oldaccountnumber As String, ByVal p_qualification As String, ByVal p_pan As String, ByVal p_staffnumber As String, ByVal p_address As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAccountsBySearchUtility(transaction, return_value,p_joint,p_gurantor,p_nominee,p_clientid,p_oldaccountnumber,p_qualification,p_pan,p_staffnumber,p_address,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Does the real work for this procedure; the other overloads only fill in defaults. Parameter
	''' names added below must match the procedure's own parameter names, since they are bound by
	''' name.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAccountsBySearchUtility(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_joint As String, ByVal p_gurantor As String, ByVal p_nominee As String, ByVal p_clientid As System.Nullable(Of Int32), ByVal p_oldaccountnumber As String, ByVal p_qualification As String, ByVal p_pan As String, ByVal p_staffnumber As String, ByVal p_address As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		Dim db As Database

		' IsNullOrEmpty treats both Nothing and "" as "use the configured default", so an empty
		' name never reaches CreateDatabase.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is the command text; GetStoredProcCommand sets the command type so no
		' SQL text is built from caller input.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAccountsBySearchUtility")

		' The incoming return_value is handed over only to create the parameter; with direction
		' ReturnValue the server ignores it, and the real value is read back after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Only Nothing is mapped to DBNull; an empty string "" is sent as an empty string, so the
		' procedure can tell "not given" apart from "given but blank".
		If Not (p_joint Is Nothing) Then
			db.AddParameter(dbCommand, "@p_Joint", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_joint)
		Else
			db.AddParameter(dbCommand, "@p_Joint", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Size is set after AddParameter, using the name just added; every string search field
		' here gets 500 except old account number (100), PAN and staff number (50).
		dbCommand.Parameters("@p_Joint").Size = 500
		If Not (p_gurantor Is Nothing) Then
			db.AddParameter(dbCommand, "@p_Gurantor", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_gurantor)
		Else
			db.AddParameter(dbCommand, "@p_Gurantor", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		dbCommand.Parameters("@p_Gurantor").Size = 500
		If Not (p_nominee Is Nothing) Then
			db.AddParameter(dbCommand, "@p_Nominee", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_nominee)
		Else
			db.AddParameter(dbCommand, "@p_Nominee", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		dbCommand.Parameters("@p_Nominee").Size = 500
		' Nullable arguments use HasValue instead of an Is Nothing test; an unset value becomes
		' DBNull, while a set value such as 0 is sent as 0, not as null.
		If (p_clientid.HasValue) Then
			db.AddParameter(dbCommand, "@p_ClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clientid)
		Else
			db.AddParameter(dbCommand, "@p_ClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If Not (p_oldaccountnumber Is Nothing) Then
			db.AddParameter(dbCommand, "@p_OldAccountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_oldaccountnumber)
		Else
			db.AddParameter(dbCommand, "@p_OldAccountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' This field is declared with a smaller length (100) than the 500 used for the free-text
		' fields around it.
		dbCommand.Parameters("@p_OldAccountNumber").Size = 100
		If Not (p_qualification Is Nothing) Then
			db.AddParameter(dbCommand, "@p_Qualification", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_qualification)
		Else
			db.AddParameter(dbCommand, "@p_Qualification", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		dbCommand.Parameters("@p_Qualification").Size = 500
		If Not (p_pan Is Nothing) Then
			db.AddParameter(dbCommand, "@p_PAN", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_pan)
		Else
			db.AddParameter(dbCommand, "@p_PAN", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' PAN is declared with length 50, the same as staff number below.
		dbCommand.Parameters("@p_PAN").Size = 50
		If Not (p_staffnumber Is Nothing) Then
			db.AddParameter(dbCommand, "@p_StaffNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_staffnumber)
		Else
			db.AddParameter(dbCommand, "@p_StaffNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		dbCommand.Parameters("@p_StaffNumber").Size = 50
		If Not (p_address Is Nothing) Then
			db.AddParameter(dbCommand, "@p_Address", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_address)
		Else
			db.AddParameter(dbCommand, "@p_Address", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		dbCommand.Parameters("@p_Address").Size = 500
		' @error is InputOutput, so whatever the caller already holds in [error] is sent in, and
		' the procedure's final value comes back out through the same ByRef argument.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A nonzero Size gives the output string room to come back; 4000 is the largest message
		' length the caller can receive through @error.
		dbCommand.Parameters("@error").Size = 4000
		' When debug is not set, @debug is sent as DBNull rather than False, leaving the choice of
		' default to the procedure.
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Only execution and result copying sit inside Try; a failure in CreateDatabase or while
		' adding parameters escapes before the Finally exists, and at that point no connection has
		' been opened here.
		Try
			' The timeout comes from configuration for every call rather than from the caller.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnDataSet As System.Data.DataSet
                ' Without a transaction ExecuteDataSet opens and manages its own connection; with
                ' one, the command is run on the transaction's connection so it joins the caller's
                ' unit of work.
                If (transaction Is Nothing) Then
                    returnDataSet = db.ExecuteDataSet(dbCommand)
                Else
                    returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
                End If
			' Output and return values are read only after ExecuteDataSet has filled the DataSet.
			' A DBNull result leaves the caller's variable as it was: if [error] came in as "x"
			' and the procedure sets @error to NULL, the caller still sees "x".
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
			End If
			Return returnDataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it (no transaction). A caller's
			' transaction connection must stay open for its later commands and the commit or
			' rollback. The Nothing and State checks avoid a failure when execution never got as
			' far as opening a connection.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region " pr_x_GetAgentAmountfromLedger "

	''' <summary>
	''' Shortest form: no transaction and the default connection string from ConfigManager, both
	''' passed on as Nothing.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentAmountfromLedger(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentAmountfromLedger(Nothing, return_value,p_accountid,p_transactiontype,p_transactiondate,p_transactionnumber,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Same as above but with an explicit connection string name; an empty name still falls back to
	''' the configured default.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentAmountfromLedger(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentAmountfromLedger(Nothing, return_value,p_accountid,p_transactiontype,p_transactiondate,p_transactionnumber,[error],debug,connectionStringName)
		Return returnDataSet
	End Function

	''' <summary>
	''' Joins the caller's transaction and uses the default connection string name.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentAmountfromLedger(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentAmountfromLedger(transaction, return_value,p_accountid,p_transactiontype,p_transactiondate,p_transactionnumber,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Full overload for this procedure. All four filters are value types, so each one is either
	''' sent as given or as DBNull, and no Size has to be set for them.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentAmountfromLedger(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		Dim db As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAgentAmountfromLedger")

		' As in the other procedures, the incoming return_value is ignored by the server and
		' overwritten only if the procedure returns a non-null value.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (p_accountid.HasValue) Then
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If (p_transactiontype.HasValue) Then
			db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
		Else
			db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The date is sent as DbType.DateTime with its time part included; any rounding or
		' date-only matching is left to the procedure.
		If (p_transactiondate.HasValue) Then
			db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else
			db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If (p_transactionnumber.HasValue) Then
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
		Else
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' @error works the same way as above: sent in from [error], read back after execution,
		' length 4000.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' The Try block mirrors the other procedures: execute, copy outputs, and close the
		' connection only when no transaction was given.
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnDataSet As System.Data.DataSet
                If (transaction Is Nothing) Then
                    returnDataSet = db.ExecuteDataSet(dbCommand)
                Else
                    returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
                End If
			' Return value and error are copied only when non-null, so a caller that reuses
			' variables across calls can see a value left over from an earlier call.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
			End If
			Return returnDataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			' Skipped when a transaction was passed, so the caller keeps control of that
			' connection.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region " pr_x_GetAgentClientDetails "

	''' <summary>
	''' No transaction and the default connection string name, both passed on as Nothing.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentClientDetails(Nothing, return_value,p_agentclientid,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Explicit connection string name, no transaction.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentClientDetails(Nothing, return_value,p_agentclientid,[error],debug,connectionStringName)
		Return returnDataSet
	End Function

	''' <summary>
	''' Caller's transaction with the default connection string name.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientDetails(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentClientDetails(transaction, return_value,p_agentclientid,[error],debug,Nothing)
		Return returnDataSet
	End Function

	Public Overloads Shared Function pr_x_GetAgentClientDetails(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		Dim db As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAgentClientDetails")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An unset id is sent as DBNull, not 0; what the procedure returns for a null id is up to
		' the procedure.
		If (p_agentclientid.HasValue) Then
			db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
		Else
			db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' @error follows the shared pattern of an in/out parameter of length 4000 that is copied
		' back into [error].
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Execution, output copying and cleanup follow the same order as the procedures above.
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnDataSet As System.Data.DataSet
                If (transaction Is Nothing) Then
                    returnDataSet = db.ExecuteDataSet(dbCommand)
                Else
                    returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
                End If
			' Read only after the DataSet has been filled, because output values are populated
			' once the results have been consumed.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
			End If
			Return returnDataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			' Closes only a connection this call opened itself, never one belonging to a caller's
			' transaction.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region " pr_x_GetAgentClientsInformationData "

	''' <summary>
	''' No transaction and the default connection string name.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientsInformationData(ByRef return_value As System.Nullable(Of Int32), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_transactionnumber As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentClientsInformationData(Nothing, return_value,p_agentid,p_transactionnumber,p_transactiondate,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Explicit connection string name, no transaction.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientsInformationData(ByRef return_value As System.Nullable(Of Int32), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_transactionnumber As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentClientsInformationData(Nothing, return_value,p_agentid,p_transactionnumber,p_transactiondate,[error],debug,connectionStringName)
		Return returnDataSet
	End Function

	''' <summary>
	''' Caller's transaction with the default connection string name.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientsInformationData(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_transactionnumber As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentClientsInformationData(transaction, return_value,p_agentid,p_transactionnumber,p_transactiondate,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Full overload for the agent-plus-transaction lookup; the filters are passed in a different
	''' order (agent, number, date) from the ledger-amount procedure above.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentClientsInformationData(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal p_agentid As System.Nullable(Of Int32), ByVal p_transactionnumber As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

		Dim db As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAgentClientsInformationData")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (p_agentid.HasValue) Then
			db.AddParameter(dbCommand, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
		Else
			db.AddParameter(dbCommand, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Transaction number and date are independent optional filters; each one is sent as DBNull
		' when it is not set.
		If (p_transactionnumber.HasValue) Then
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
		Else
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If (p_transactiondate.HasValue) Then
			db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else
			db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The same 4000-length in/out @error contract as the other procedures.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' Timeout, execution and cleanup match the pattern used throughout this class.
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnDataSet As System.Data.DataSet
                If (transaction Is Nothing) Then
                    returnDataSet = db.ExecuteDataSet(dbCommand)
                Else
                    returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
                End If
			' Leaves return_value untouched when the procedure returns no value.
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
			End If
			Return returnDataSet
		Catch ex As System.Exception
			Throw ex
		Finally
			' Connection cleanup applies only to calls made without a transaction.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region " pr_x_GetAgentDepositTranFromLedgerByDate "

	''' <summary>
	''' Forwards with Nothing for both the transaction and the connection string name. These
	''' arguments lack the p_ prefix used in the other procedures, but they are forwarded
	''' positionally in the same way.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentDepositTranFromLedgerByDate(ByRef return_value As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal transactiontype As System.Nullable(Of Int32), ByVal transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentDepositTranFromLedgerByDate(Nothing, return_value,accountid,transactiontype,transactiondate,[error],debug,Nothing)
		Return returnDataSet
	End Function

	''' <summary>
	''' Forwards the given connection string name with no transaction.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentDepositTranFromLedgerByDate(ByRef return_value As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal transactiontype As System.Nullable(Of Int32), ByVal transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentDepositTranFromLedgerByDate(Nothing, return_value,accountid,transactiontype,transactiondate,[error],debug,connectionStringName)
		Return returnDataSet
	End Function

	''' <summary>
	''' Forwards the caller's transaction and passes Nothing as the connection string name.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAgentDepositTranFromLedgerByDate(ByVal transaction As System.Data.Common.DbTransaction , ByRef return_value As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal transactiontype As System.Nullable(Of Int32), ByVal transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
		Dim returnDataSet As System.Data.DataSet = pr_x_GetAgentDepositTranFromLedgerByDate(transaction, return_value,accountid,transactiontype,transactiondate,[error],debug,Nothing)
		Return returnDataSet
	End Function

#End Region

End Class
