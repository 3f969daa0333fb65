Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetAgentTransactionChartUnPosted"

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_agentid As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAgentTransactionChartUnPosted(return_value, p_agentid, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
''' <param name="transaction">DataBase transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAgentTransactionChartUnPosted(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

Dim db As Database
' A null or empty name falls back to the connection string named in ConfigManager.
' CreateDatabase fails if no connection string by the resulting name is configured.
If String.IsNullOrEmpty(connectionStringName) Then
db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
db = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' The text must match the procedure name in the database, and every parameter name
' added below must match one the procedure accepts.
Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetAgentTransactionChartUnPosted")
' A ReturnValue parameter is never sent, so the value passed in is ignored. It only
' receives the procedure's RETURN status.
db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
If (p_agentid.HasValue) Then
db.AddParameter(dbCommand, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
Else
' A Nullable with no value boxes to Nothing, and ADO.NET does not send a parameter
' whose value is Nothing. DBNull.Value is needed so SQL NULL is passed explicitly.
' Without it the procedure would fall back to its default for the parameter, or
' fail if it has none.
db.AddParameter(dbCommand, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' Because the parameter is InputOutput, the caller's current error text is also sent
' to the procedure.
db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' Without an explicit size, SqlClient takes the size of an output string from the text
' passed in. Empty text makes the command fail, and shorter text cuts the returned
' error to that length. With this line the procedure's error text can come back with
' up to 4000 characters.
dbCommand.Parameters("@error").Size = 4000
If (debug.HasValue) Then
db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Dim dataSet As DataSet
Try
' The timeout applies to this command only. A configured value of 0 means the
' command waits without a limit.
dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
' With no transaction, the procedure runs on a connection of its own, outside any
' transaction. Otherwise it runs on the transaction's own connection, not one
' opened from the chosen connection string.
If transaction Is Nothing Then
	dataSet = db.ExecuteDataSet(dbCommand)
Else
	dataSet = db.ExecuteDataSet(dbCommand, transaction)
End If
' Return and output values only arrive after all result sets have been read, and
' ExecuteDataSet has read them by this point. A NULL leaves return_value as the
' caller passed it, so a reused variable can still hold a value from an earlier
' call.
If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
		return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Integer))
End If
		' A NULL error leaves the caller's string unchanged, including any text it held
		' before the call.
		If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
	[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
End If
Return dataSet
Catch ex As Exception
Throw ex
Finally
' Without a transaction, this call owns its connection and closes it here, even
' when the fill threw. With a transaction, the connection belongs to the caller
' and stays open so the transaction can continue.
If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
	dbCommand.Connection.Close()
End If
End Try
End Function
#End Region
#Region "pr_x_r_GetAgentTransactionStatement"

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_agentid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAgentTransactionStatement(return_value, p_agentid, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAgentTransactionStatement(ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Runs outside any transaction, on the default connection string.
Return pr_x_r_GetAgentTransactionStatement(DirectCast(Nothing, DbTransaction), return_value, p_agentid, p_fromdate, p_todate, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_agentid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAgentTransactionStatement(return_value, p_agentid, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAgentTransactionStatement(ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
' Runs outside any transaction, on the named connection string, or on the default when
' the name is null or empty.
Return pr_x_r_GetAgentTransactionStatement(DirectCast(Nothing, DbTransaction), return_value, p_agentid, p_fromdate, p_todate, [error], debug, connectionStringName)
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_agentid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAgentTransactionStatement(return_value, p_agentid, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
''' <param name="transaction">Database transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAgentTransactionStatement(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Joins the given transaction, or runs standalone when it is Nothing. The default
' connection string is used to build the command.
Return pr_x_r_GetAgentTransactionStatement(transaction, return_value, p_agentid, p_fromdate, p_todate, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_agentid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAgentTransactionStatement(return_value, p_agentid, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
''' <param name="transaction">DataBase transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAgentTransactionStatement(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

Dim db As Database
' The same fallback applies: a null or empty name selects the connection string from
' ConfigManager.
If String.IsNullOrEmpty(connectionStringName) Then
db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
db = DatabaseFactory.CreateDatabase(connectionStringName)
End If
Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetAgentTransactionStatement")
db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
If (p_agentid.HasValue) Then
' The parameter names here are spelled @p_AgentId and @Debug, unlike the chart
' procedure. They are kept as written for this procedure.
db.AddParameter(dbCommand, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
Else
db.AddParameter(dbCommand, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If (p_fromdate.HasValue) Then
' DbType.DateTime maps to SQL datetime, which cannot hold dates before the year
' 1753. A value such as DateTime.MinValue therefore fails when the command runs,
' so pass no value rather than a minimum date for an open start.
db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
Else
db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If (p_todate.HasValue) Then
' The same datetime range applies to the end of the period. With no value, the
' procedure receives NULL.
db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
Else
db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' As with the chart procedure, the size set on the next line keeps the returned error
' from being limited to the length of the text sent in.
db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
dbCommand.Parameters("@error").Size = 4000
If (debug.HasValue) Then
db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Dim dataSet As DataSet
Try
dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
' Only a Nothing transaction lets this call open its own connection. A passed
' transaction must still be open.
If transaction Is Nothing Then
	dataSet = db.ExecuteDataSet(dbCommand)
Else
	dataSet = db.ExecuteDataSet(dbCommand, transaction)
End If
If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
		return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Integer))
End If
		If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
	[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
End If
Return dataSet
Catch ex As Exception
Throw ex
Finally
' The connection is left open when a transaction was given, because the caller
' commits or rolls back on it.
If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
	dbCommand.Connection.Close()
End If
End Try
End Function
#End Region
#Region "pr_x_r_GetAllTransactionReconcilation"

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAllTransactionReconcilation(return_value, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAllTransactionReconcilation(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Runs outside any transaction, on the default connection string.
Return pr_x_r_GetAllTransactionReconcilation(DirectCast(Nothing, DbTransaction), return_value, p_fromdate, p_todate, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAllTransactionReconcilation(return_value, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAllTransactionReconcilation(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
' Runs outside any transaction, on the named connection string, or on the default when
' the name is null or empty.
Return pr_x_r_GetAllTransactionReconcilation(DirectCast(Nothing, DbTransaction), return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAllTransactionReconcilation(return_value, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
''' <param name="transaction">Database transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAllTransactionReconcilation(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Joins the given transaction, or runs standalone when it is Nothing.
Return pr_x_r_GetAllTransactionReconcilation(transaction, return_value, p_fromdate, p_todate, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetAllTransactionReconcilation(return_value, p_fromdate, p_todate, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
''' <param name="transaction">DataBase transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetAllTransactionReconcilation(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

Dim db As Database
If String.IsNullOrEmpty(connectionStringName) Then
db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
db = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' This procedure takes only a date range and has no agent filter. The range bounds are
' both optional.
Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetAllTransactionReconcilation")
db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
If (p_fromdate.HasValue) Then
' Dates before 1753 do not fit SQL datetime and make the command fail. With no
' value, the procedure receives NULL.
db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
Else
db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If (p_todate.HasValue) Then
db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
Else
db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
dbCommand.Parameters("@error").Size = 4000
If (debug.HasValue) Then
db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Dim dataSet As DataSet
Try
dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
If transaction Is Nothing Then
	dataSet = db.ExecuteDataSet(dbCommand)
Else
	dataSet = db.ExecuteDataSet(dbCommand, transaction)
End If
' A NULL return status leaves the caller's return_value unchanged.
If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
		return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Integer))
End If
		If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
	[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
End If
Return dataSet
Catch ex As Exception
Throw ex
Finally
' The connection is closed only for standalone calls. A caller's transaction keeps
' its connection.
If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
	dbCommand.Connection.Close()
End If
End Try
End Function
#End Region
#Region "pr_x_r_GetBankAndBranchList"

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_banklistid As Nullable(Of Integer) = 0
    '''Dim p_branchlistid As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBankAndBranchList(return_value, p_banklistid, p_branchlistid, error, debug)
    '''</code></remarks>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBankAndBranchList(ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByVal p_branchlistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Runs outside any transaction, on the default connection string.
Return pr_x_r_GetBankAndBranchList(DirectCast(Nothing, DbTransaction), return_value, p_banklistid, p_branchlistid, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_banklistid As Nullable(Of Integer) = 0
    '''Dim p_branchlistid As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBankAndBranchList(return_value, p_banklistid, p_branchlistid, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBankAndBranchList(ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByVal p_branchlistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
' Runs outside any transaction, on the named connection string, or on the default when
' the name is null or empty.
Return pr_x_r_GetBankAndBranchList(DirectCast(Nothing, DbTransaction), return_value, p_banklistid, p_branchlistid, [error], debug, connectionStringName)
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_banklistid As Nullable(Of Integer) = 0
    '''Dim p_branchlistid As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBankAndBranchList(return_value, p_banklistid, p_branchlistid, error, debug)
    '''</code></remarks>
''' <param name="transaction">Database transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBankAndBranchList(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByVal p_branchlistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Joins the given transaction, or runs standalone when it is Nothing.
Return pr_x_r_GetBankAndBranchList(transaction, return_value, p_banklistid, p_branchlistid, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_banklistid As Nullable(Of Integer) = 0
    '''Dim p_branchlistid As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBankAndBranchList(return_value, p_banklistid, p_branchlistid, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
''' <param name="transaction">DataBase transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBankAndBranchList(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByVal p_branchlistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

Dim db As Database
If String.IsNullOrEmpty(connectionStringName) Then
db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
db = DatabaseFactory.CreateDatabase(connectionStringName)
End If
Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetBankAndBranchList")
db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' Either list id may be omitted. With no value, SQL NULL is sent rather than leaving
' the parameter out.
If (p_banklistid.HasValue) Then
db.AddParameter(dbCommand, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
Else
db.AddParameter(dbCommand, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If (p_branchlistid.HasValue) Then
db.AddParameter(dbCommand, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchlistid)
Else
db.AddParameter(dbCommand, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
dbCommand.Parameters("@error").Size = 4000
If (debug.HasValue) Then
' This procedure takes @debug in lower case, kept as written.
db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Dim dataSet As DataSet
Try
dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
If transaction Is Nothing Then
	dataSet = db.ExecuteDataSet(dbCommand)
Else
	dataSet = db.ExecuteDataSet(dbCommand, transaction)
End If
' Return and output values are read only after the whole DataSet has been filled.
If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
		return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Integer))
End If
		If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
	[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
End If
Return dataSet
Catch ex As Exception
Throw ex
Finally
' The connection is closed only when this call opened it, and left open when it
' belongs to a caller's transaction.
If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
	dbCommand.Connection.Close()
End If
End Try
End Function
#End Region
#Region "pr_x_r_GetBatchNumber"

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBatchNumber(return_value, error, debug)
    '''</code></remarks>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBatchNumber(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Runs outside any transaction, on the default connection string.
Return pr_x_r_GetBatchNumber(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBatchNumber(return_value, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBatchNumber(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
' Runs outside any transaction, on the named connection string, or on the default when
' the name is null or empty.
Return pr_x_r_GetBatchNumber(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBatchNumber(return_value, error, debug)
    '''</code></remarks>
''' <param name="transaction">Database transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBatchNumber(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Joins the given transaction, or runs standalone when it is Nothing.
Return pr_x_r_GetBatchNumber(transaction, return_value, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetBatchNumber(return_value, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
''' <param name="transaction">DataBase transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Shared Function pr_x_r_GetBatchNumber(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

Dim db As Database
If String.IsNullOrEmpty(connectionStringName) Then
db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
db = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' The only parameters are the return status, @error and @Debug. The result comes back
' in the DataSet and the return status.
Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetBatchNumber")
db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' An explicit size is required here too. Without it, an empty error string passed in
' makes the command fail.
dbCommand.Parameters("@error").Size = 4000
If (debug.HasValue) Then
db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Dim dataSet As DataSet
Try
dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
If transaction Is Nothing Then
	dataSet = db.ExecuteDataSet(dbCommand)
Else
	dataSet = db.ExecuteDataSet(dbCommand, transaction)
End If
If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
		' A NULL return status leaves the caller's value as it was before the
		' call.
		return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"),Nullable(Of Integer))
End If
		If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
	[error] = CType(db.GetParameterValue(dbCommand, "@error"),String)
End If
Return dataSet
Catch ex As Exception
Throw ex
Finally
' The connection is closed only for standalone calls. A caller's transaction keeps
' its connection open.
If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
	dbCommand.Connection.Close()
End If
End Try
End Function
#End Region
#Region "pr_x_r_GetChequeBookRegister"

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_accountid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim p_fromchequeno As Nullable(Of Integer) = 0
    '''Dim p_tochequeno As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetChequeBookRegister(return_value, p_accountid, p_fromdate, p_todate, p_fromchequeno, p_tochequeno, error, debug)
    '''</code></remarks>
    ''' <returns>DataSet</returns>
Public Overloads Shared Function pr_x_r_GetChequeBookRegister(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_fromchequeno As Nullable(Of Integer), ByVal p_tochequeno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Forwards with no transaction and no connection string name.
Return pr_x_r_GetChequeBookRegister(DirectCast(Nothing, DbTransaction), return_value, p_accountid, p_fromdate, p_todate, p_fromchequeno, p_tochequeno, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_accountid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim p_fromchequeno As Nullable(Of Integer) = 0
    '''Dim p_tochequeno As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetChequeBookRegister(return_value, p_accountid, p_fromdate, p_todate, p_fromchequeno, p_tochequeno, error, debug)
    '''</code></remarks>
''' <param name="connectionStringName">Connection string to connect</param>
    ''' <returns>DataSet</returns>
Public Overloads Shared Function pr_x_r_GetChequeBookRegister(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_fromchequeno As Nullable(Of Integer), ByVal p_tochequeno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
' Forwards with no transaction and the given connection string name.
Return pr_x_r_GetChequeBookRegister(DirectCast(Nothing, DbTransaction), return_value, p_accountid, p_fromdate, p_todate, p_fromchequeno, p_tochequeno, [error], debug, connectionStringName)
End Function

''' <summary> 
    ''' Executes the SqlStoredProcedureExecutor procedure and returns a DataSet.
    ''' </summary>
    ''' <remarks>The following code shows how to call the SqlStoredProcedureExecutor procedure.
    '''<code>
    '''Dim return_value As Nullable(Of Integer) = 0
    '''Dim p_accountid As Nullable(Of Integer) = 0
    '''Dim p_fromdate As Nullable(Of DateTime) = 0
    '''Dim p_todate As Nullable(Of DateTime) = 0
    '''Dim p_fromchequeno As Nullable(Of Integer) = 0
    '''Dim p_tochequeno As Nullable(Of Integer) = 0
    '''Dim error As String = ""
    '''Dim debug As Nullable(Of Boolean) = 0
    '''
    '''Dim ds As DataSet
    '''ds = pr_x_r_GetChequeBookRegister(return_value, p_accountid, p_fromdate, p_todate, p_fromchequeno, p_tochequeno, error, debug)
    '''</code></remarks>
''' <param name="transaction">Database transaction to execute</param>
    ''' <returns>DataSet</returns>
Public Overloads Shared Function pr_x_r_GetChequeBookRegister(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_fromchequeno As Nullable(Of Integer), ByVal p_tochequeno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Forwards with the given transaction and no connection string name.
Return pr_x_r_GetChequeBookRegister(transaction, return_value, p_accountid, p_fromdate, p_todate, p_fromchequeno, p_tochequeno, [error], debug, DirectCast(Nothing, String))
End Function

#End Region
End Class
