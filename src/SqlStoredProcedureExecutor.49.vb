' Runs named stored procedures through Enterprise Library's Database abstraction and hands their
' results back as a DataSet plus ByRef output values. Most procedures get a family of overloads:
' the shorter ones fill in Nothing for the transaction and/or the connection string name, then
' forward to one full overload that does the work. That full overload picks the database, adds
' every parameter, sets the timeout from ConfigManager, and executes inside or outside the
' caller's transaction. It then copies non-NULL output parameters back into the ByRef arguments.
' Finally, it closes the connection only when no transaction was supplied.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Stored Procedures "

#Region "pr_b_getAgentIdFromAccountNumber"
''' <summary>
''' Full overload. When no transaction is passed, it owns its connection; when one is passed, it
''' runs on that transaction's connection. ByRef arguments are overwritten only when the procedure
''' hands back a non-NULL value, so a NULL output leaves the caller's incoming value in place. If
''' execution throws, none of the ByRef arguments are updated.
''' </summary>
Public Shared Function pr_b_GetAgentIdFromAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef p_outclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Dim db As Database
	' A Nothing or empty name falls back to the configured default connection string, so passing
	' "" behaves the same as passing Nothing.
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	' The procedure name is the one passed to GetStoredProcCommand, so every parameter name added
	' below must match the procedure's declared parameter names.
	Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetAgentIdFromAccountNumber")
	' With ReturnValue direction, the procedure's integer return code is read back after
	' execution; the value passed in here is not what the procedure receives.
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' A Nothing nullable cannot be sent as is, so it is swapped for DBNull.Value and the procedure
	' sees SQL NULL for the account id.
	If p_accountid Is Nothing Then
		db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	End If
	' InputOutput sends the caller's current client id in and reads the procedure's value back out
	' after execution.
	db.AddParameter(command, "@p_outClientId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outclientid)
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' Variable-length output strings need a declared size; 4000 caps how much error text the
	' procedure can return through @error.
	command.Parameters("@error").Size = 4000
	' Same Nothing-to-DBNull mapping as the other nullable inputs, so an unset debug flag reaches
	' the procedure as NULL rather than False.
	If debug Is Nothing Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	End If

	Dim returnDataSet As DataSet
	Try
		' The timeout comes from configuration for every call and is set before execution, since
		' it has no effect afterwards.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		' Without a transaction, ExecuteDataSet opens and manages its own connection. With one,
		' the command joins the transaction's connection, so its work commits or rolls back with
		' the caller's other commands.
		If transaction Is Nothing Then
			returnDataSet = db.ExecuteDataSet(command)
		Else
			returnDataSet = db.ExecuteDataSet(command, transaction)
		End If
		' Output values are only available once ExecuteDataSet has finished. For example, if
		' @p_outClientId comes back NULL, p_outclientid keeps whatever the caller passed in.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(command, "@p_outClientId")) Then
			p_outclientid = CType(db.GetParameterValue(command, "@p_outClientId"), System.Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return returnDataSet
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed only when this method owns it. With a caller's transaction, the
		' connection belongs to the transaction and must stay open for its later commands and the
		' commit or rollback.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
			If command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End Region

#Region "pr_b_GetCalculatedRDInterest"
''' <summary>
''' Shortest overload: no transaction and the default connection string, both passed on as Nothing
''' to the full overload.
''' </summary>
Public Shared Function pr_b_GetCalculatedRDInterest(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetCalculatedRDInterest(Nothing, return_value, p_accountheadid, p_accountid, p_uptodate, [error], debug, Nothing)
End Function
''' <summary>
''' Overload with no transaction; a Nothing or empty connectionStringName still means the configured
''' default.
''' </summary>
Public Shared Function pr_b_GetCalculatedRDInterest(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Return pr_b_GetCalculatedRDInterest(Nothing, return_value, p_accountheadid, p_accountid, p_uptodate, [error], debug, connectionStringName)
End Function
''' <summary>
''' Overload that runs inside the caller's transaction using the default connection string.
''' </summary>
Public Shared Function pr_b_GetCalculatedRDInterest(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetCalculatedRDInterest(transaction, return_value, p_accountheadid, p_accountid, p_uptodate, [error], debug, Nothing)
End Function
Public Shared Function pr_b_GetCalculatedRDInterest(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetCalculatedRDInterest")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_accountheadid Is Nothing Then
		db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	End If
	If p_accountid Is Nothing Then
		db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	End If
	' A Nothing date becomes DBNull.Value, so the procedure sees NULL for @p_uptoDate rather than
	' a default DateTime.
	If p_uptodate Is Nothing Then
		db.AddParameter(command, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
	End If
	' @error is InputOutput, so any text already in [error] is sent in as well; it is replaced
	' only if the procedure returns a non-NULL value.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	If debug Is Nothing Then
		' This procedure's flag is named @debug in lower case; the name must match the procedure's
		' own parameter.
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	End If

	Dim returnDataSet As DataSet
	Try
		' Same configured timeout as the other procedures in this class, applied just before
		' execution.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		If transaction Is Nothing Then
			returnDataSet = db.ExecuteDataSet(command)
		Else
			returnDataSet = db.ExecuteDataSet(command, transaction)
		End If
		' The return code is copied back only when non-NULL; otherwise return_value keeps the
		' caller's value.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return returnDataSet
	Catch ex As Exception
		Throw ex
	Finally
		' Same ownership rule as elsewhere: close only a connection this call opened, never one
		' belonging to the caller's transaction.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
			If command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End Region

#Region "pr_b_GetClientId"
''' <summary>
''' Convenience overload with no transaction and the default connection string. This procedure
''' returns a client id output rather than an error message.
''' </summary>
Public Shared Function pr_b_GetClientId(ByRef return_value As System.Nullable(Of Integer), ByVal p_client_no As System.Nullable(Of Integer), ByVal p_clienttype As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_clientid As System.Nullable(Of Integer), ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetClientId(Nothing, return_value, p_client_no, p_clienttype, p_criteria, p_out_clientid, debug, Nothing)
End Function
''' <summary>
''' No transaction, with an optional named connection string that falls back to the default when
''' Nothing or empty.
''' </summary>
Public Shared Function pr_b_GetClientId(ByRef return_value As System.Nullable(Of Integer), ByVal p_client_no As System.Nullable(Of Integer), ByVal p_clienttype As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_clientid As System.Nullable(Of Integer), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Return pr_b_GetClientId(Nothing, return_value, p_client_no, p_clienttype, p_criteria, p_out_clientid, debug, connectionStringName)
End Function
''' <summary>
''' Runs inside the caller's transaction on the default connection string.
''' </summary>
Public Shared Function pr_b_GetClientId(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_client_no As System.Nullable(Of Integer), ByVal p_clienttype As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_clientid As System.Nullable(Of Integer), ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetClientId(transaction, return_value, p_client_no, p_clienttype, p_criteria, p_out_clientid, debug, Nothing)
End Function
Public Shared Function pr_b_GetClientId(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_client_no As System.Nullable(Of Integer), ByVal p_clienttype As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_clientid As System.Nullable(Of Integer), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetClientId")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_client_no Is Nothing Then
		db.AddParameter(command, "@p_Client_No", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_Client_No", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_client_no)
	End If
	If p_clienttype Is Nothing Then
		db.AddParameter(command, "@p_ClientType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_ClientType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clienttype)
	End If
	' A Nothing criteria string becomes NULL; an empty string is not mapped here and is sent as an
	' empty value.
	If p_criteria Is Nothing Then
		db.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
	End If
	' The size is set after the If block because both branches add @p_Criteria. For input
	' parameters the provider transmits at most 1000 characters of the criteria.
	command.Parameters("@p_Criteria").Size = 1000
	' InputOutput: the caller's p_out_clientid is sent in, and the procedure's result replaces it
	' only if non-NULL.
	db.AddParameter(command, "@p_Out_ClientId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_clientid)
	If debug Is Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	End If

	Dim returnDataSet As DataSet
	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		If transaction Is Nothing Then
			returnDataSet = db.ExecuteDataSet(command)
		Else
			returnDataSet = db.ExecuteDataSet(command, transaction)
		End If
		' Outputs are read only after execution completes, and a NULL output leaves the
		' corresponding ByRef argument unchanged.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If
		' For example, if the procedure leaves @p_Out_ClientId as NULL, p_out_clientid still holds
		' the value the caller passed in.
		If Not IsDBNull(db.GetParameterValue(command, "@p_Out_ClientId")) Then
			p_out_clientid = CType(db.GetParameterValue(command, "@p_Out_ClientId"), System.Nullable(Of Integer))
		End If
		Return returnDataSet
	Catch ex As Exception
		Throw ex
	Finally
		' Closes only a connection this call owns; a caller's transaction keeps its connection
		' open.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
			If command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End Region

#Region "pr_b_GetCompletedFinancialYear"
''' <summary>
''' Shortest overload for pr_b_GetCompletedFinancialYear: no transaction, default connection string.
''' </summary>
Public Shared Function pr_b_GetCompletedFinancialYear(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetCompletedFinancialYear(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
End Function
''' <summary>
''' Overload with no transaction and an optional named connection string.
''' </summary>
Public Shared Function pr_b_GetCompletedFinancialYear(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Return pr_b_GetCompletedFinancialYear(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Overload for use inside the caller's transaction on the default connection string.
''' </summary>
Public Shared Function pr_b_GetCompletedFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetCompletedFinancialYear(transaction, return_value, p_orgelementid, [error], debug, Nothing)
End Function
Public Shared Function pr_b_GetCompletedFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetCompletedFinancialYear")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_orgelementid Is Nothing Then
		db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
	End If
	' The error parameter is spelled @Error here; the Size line and the readback use the same
	' spelling to find it in command.Parameters.
	db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@Error").Size = 4000
	If debug Is Nothing Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	End If

	Dim returnDataSet As DataSet
	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		If transaction Is Nothing Then
			returnDataSet = db.ExecuteDataSet(command)
		Else
			returnDataSet = db.ExecuteDataSet(command, transaction)
		End If
		' Each output is copied only when non-NULL, so prior values in return_value and [error]
		' survive a NULL result.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(command, "@Error")) Then
			[error] = CType(db.GetParameterValue(command, "@Error"), String)
		End If
		Return returnDataSet
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed here only when no transaction was supplied.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
			If command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End Region

#Region "pr_b_GetContraAccountHead"
''' <summary>
''' Shortest overload for pr_b_GetContraAccountHead: no transaction and the default connection
''' string.
''' </summary>
Public Shared Function pr_b_GetContraAccountHead(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetContraAccountHead(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
End Function
''' <summary>
''' Overload with no transaction and an optional connection string name.
''' </summary>
Public Shared Function pr_b_GetContraAccountHead(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Return pr_b_GetContraAccountHead(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Overload that joins the caller's transaction on the default connection string.
''' </summary>
Public Shared Function pr_b_GetContraAccountHead(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetContraAccountHead(transaction, return_value, p_accountheadid, [error], debug, Nothing)
End Function
Public Shared Function pr_b_GetContraAccountHead(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetContraAccountHead")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_accountheadid Is Nothing Then
		db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	End If
	' InputOutput with a 4000-character cap; the incoming [error] text is sent and replaced only
	' by a non-NULL result.
	db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@Error").Size = 4000
	If debug Is Nothing Then
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	Else
		db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	End If

	Dim returnDataSet As DataSet
	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		If transaction Is Nothing Then
			returnDataSet = db.ExecuteDataSet(command)
		Else
			returnDataSet = db.ExecuteDataSet(command, transaction)
		End If
		' Return code readback happens after execution and is skipped when the value is NULL.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(command, "@Error")) Then
			[error] = CType(db.GetParameterValue(command, "@Error"), String)
		End If
		Return returnDataSet
	Catch ex As Exception
		Throw ex
	Finally
		' Same rule: only a connection owned by this call is closed.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
			If command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End Region

#Region "pr_b_GetDocumentType"
''' <summary>
''' Shortest overload for pr_b_GetDocumentType, which takes no input values at all, only the two
''' outputs.
''' </summary>
Public Shared Function pr_b_GetDocumentType(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String) As DataSet
	Return pr_b_GetDocumentType(Nothing, return_value, return_query, Nothing)
End Function
''' <summary>
''' No transaction, with an optional named connection string.
''' </summary>
Public Shared Function pr_b_GetDocumentType(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByVal connectionStringName As String) As DataSet
	Return pr_b_GetDocumentType(Nothing, return_value, return_query, connectionStringName)
End Function
''' <summary>
''' Runs inside the caller's transaction on the default connection string.
''' </summary>
Public Shared Function pr_b_GetDocumentType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String) As DataSet
	Return pr_b_GetDocumentType(transaction, return_value, return_query, Nothing)
End Function
Public Shared Function pr_b_GetDocumentType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByVal connectionStringName As String) As DataSet
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetDocumentType")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' @Return_Query is InputOutput, so the caller's return_query is also sent in; 4000 characters
	' is the most text it can carry back out.
	db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
	command.Parameters("@Return_Query").Size = 4000

	Dim returnDataSet As DataSet
	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		If transaction Is Nothing Then
			returnDataSet = db.ExecuteDataSet(command)
		Else
			returnDataSet = db.ExecuteDataSet(command, transaction)
		End If
		' The return code and @Return_Query are each copied only when non-NULL.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
			return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
		End If
		Return returnDataSet
	Catch ex As Exception
		Throw ex
	Finally
		' Only a connection opened by this call is closed, leaving a caller's transaction intact.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
			If command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End Region

#Region "pr_b_GetDormantClosingData"
''' <summary>
''' Overload with no transaction and the default connection string. It forwards the account head and
''' as-on date, with Nothing for both transaction and connection string name, to the overload that
''' takes both.
''' </summary>
Public Shared Function pr_b_GetDormantClosingData(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
	Return pr_b_GetDormantClosingData(Nothing, return_value, p_accountheadid, p_asondate, [error], debug, Nothing)
End Function
''' <summary>
''' Overload with no transaction and an optional connection string name; a Nothing or empty name
''' means the configured default in the forwarded call.
''' </summary>
Public Shared Function pr_b_GetDormantClosingData(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	Return pr_b_GetDormantClosingData(Nothing, return_value, p_accountheadid, p_asondate, [error], debug, connectionStringName)
End Function

#End Region


#End Region

End Class
