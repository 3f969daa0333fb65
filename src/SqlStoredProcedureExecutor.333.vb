' Runs a set of SQL Server stored procedures and returns each one's result sets as a DataSet. Each
' public method builds a stored-procedure command on a Database from the Enterprise Library
' DatabaseFactory, binds its parameters, and executes the command either on its own connection or
' inside a DbTransaction the caller supplies. After execution it copies the procedure's return
' status and its @error text back into the caller's ByRef arguments. The shorter overloads fill in
' Nothing for the transaction or the connection-string name and then call the six- or
' five-argument overload that does the work. Option Strict Off is what allows the untyped
' parameter values to be assigned to typed ByRef arguments without explicit casts.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.SqlClient

Partial  Public Class SqlStoredProcedureExecutor

	'''<summary>
	'''Executes <c>pr_x_r_unPassCashierTransaction</c> stored procedure
	'''</summary>
	'''
	Public Shared Function pr_x_r_unPassCashierTransaction(ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' The database comes from the caller's connection-string name when one is given. When
           ' the name is Nothing or "", the default name from ConfigManager.ConnectionStringName
           ' is used instead, so passing "" behaves the same as passing Nothing.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Parameters are added in the order the procedure declares them, and each name must match
		' the procedure's own parameter name as written.
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassCashierTransaction")
		' The ReturnValue direction makes ADO.NET fill this parameter with the procedure's integer
		' RETURN status, so the caller's incoming return_value is not a real input. The status is
		' read back after execution.
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value must be bound as DBNull.Value for the procedure to receive SQL
		' NULL. For example, p_orgelementid = Nothing sends NULL, while p_orgelementid = 5 sends
		' 5.
		If p_orgelementid.HasValue Then
		database.AddParameter(cmd, "@p_orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
		database.AddParameter(cmd, "@p_orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' @error is InputOutput, so the caller's current string goes in and the procedure's final
		' value comes back out. It is bound as an ANSI (non-Unicode) string.
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Output string parameters need an explicit size or ADO.NET cannot allocate the return
		' buffer. Any text the procedure writes beyond 4000 characters is cut off at 4000.
		cmd.Parameters("@error").Size = 4000
		' The debug flag uses the same mapping as p_orgelementid: no value is bound as SQL NULL,
		' and True or False is bound as the bit value.
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		' The timeout is read from configuration on every call and applies only to this command.
		' It must be set before ExecuteDataSet runs to have any effect.
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' Without a transaction, the Database object opens a connection for this one call. With a
		' transaction, the command joins that transaction's connection, and committing or rolling
		' back is left to the caller.
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		' Output and return values are only filled in after the result sets have been read, which
		' ExecuteDataSet has done by this point. The DBNull check leaves the caller's ByRef value
		' untouched when the procedure returned nothing.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		' The value comes back as an Object (a boxed Integer). With Option Strict Off it is
		' converted implicitly to Nullable(Of Int32), so a status of 0 becomes return_value = 0.
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		' This runs only after a successful execution. If ExecuteDataSet throws, the caller's
		' [error] keeps whatever value it had on entry.
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' The connection is closed only when this method opened it, which is when no transaction
		' was passed. A caller's transaction connection must stay open for its later commands and
		' its commit. The Nothing and Open checks keep Close from running on a connection that was
		' never attached or is already closed.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
	Public Shared Function pr_x_r_unPassChequeIssueTransaction( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
	Return pr_x_r_unPassChequeIssueTransaction(Nothing, return_value, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' Same as the three-argument overload, but with a caller-chosen connection string. Nothing or
	''' "" still falls back to the configured default.
	''' </summary>
	Public Shared Function pr_x_r_unPassChequeIssueTransaction( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
	Return	pr_x_r_unPassChequeIssueTransaction(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' Runs inside the caller's transaction on the default connection string. The transaction's
	''' connection must be open and is left open afterwards.
	''' </summary>
	Public Shared Function pr_x_r_unPassChequeIssueTransaction( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
		Return	pr_x_r_unPassChequeIssueTransaction(transaction, return_value, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassChequeIssueTransaction( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' Resolves the database the same way as pr_x_r_unPassCashierTransaction. The
           ' transaction, when given, should belong to a connection for this same database.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassChequeIssueTransaction")
		' The parameter list here is only RETURN_VALUE, @error and @debug. Adding a parameter the
		' procedure does not declare would make the call fail on the server.
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' As in the other methods, the 4000 size is needed so the output text of @error can be
		' returned.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' A Nothing transaction means a standalone call. A non-Nothing one runs on the
		' transaction's connection.
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		' Each value is read again for the check and for the assignment. A NULL status leaves
		' return_value exactly as the caller passed it in.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' This closes only a connection the method opened itself, following the same ownership
		' rule as the other methods.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
	'''<summary>
	'''Executes <c>pr_x_r_unPassChqRevStopPay</c> stored procedure
	'''</summary>
	'''
	Public Shared Function pr_x_r_unPassChqRevStopPay( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
	' Shortest form: no transaction and the default connection string. p_orgelementid = Nothing is
	' sent as NULL.
	Return pr_x_r_unPassChqRevStopPay(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassChqRevStopPay( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
	' Uses a named connection string without a transaction. An empty name means the configured
	' default.
	Return	pr_x_r_unPassChqRevStopPay(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_r_unPassChqRevStopPay( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
		' Joins the caller's transaction on the default connection. The caller still owns commit
		' and rollback.
		Return	pr_x_r_unPassChqRevStopPay(transaction, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassChqRevStopPay( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' Builds the database the same way as the other methods. The connection string decides
           ' which server runs pr_x_r_unPassChqRevStopPay.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassChqRevStopPay")
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The parameter is named "@p_orgElementId" here, in the casing this procedure declares. It
		' is bound as NULL when no value is given.
		If p_orgelementid.HasValue Then
		database.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
		database.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' @error goes in with the caller's text and is replaced only if the procedure returns a
		' non-NULL value.
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		' The configured timeout applies here too. A slow procedure raises an exception that
		' passes through the Catch and Finally blocks below.
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		' Example: a procedure that ends with RETURN 1 leaves return_value = 1, and one that
		' returns no status keeps the caller's prior value.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' Closing is skipped inside a transaction so the same connection can serve further calls
		' in that transaction.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
	'''<summary>
	'''Executes <c>pr_x_r_unPassChqStopPayment</c> stored procedure
	'''</summary>
	'''
	Public Shared Function pr_x_r_unPassChqStopPayment( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
	' No transaction and the default configured connection. p_orgelementid and debug are each sent
	' as NULL when they have no value.
	Return pr_x_r_unPassChqStopPayment(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassChqStopPayment( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
	' Passes the given connection-string name on, with no transaction.
	Return	pr_x_r_unPassChqStopPayment(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_r_unPassChqStopPayment( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
		' Runs inside the caller's transaction using the default connection-string name.
		Return	pr_x_r_unPassChqStopPayment(transaction, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassChqStopPayment( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' The database and command are built anew on every call, so nothing is shared between
           ' calls except the configuration values that are read.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassChqStopPayment")
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The "@p_orgElementId" binding follows the same Nothing-to-NULL rule as the other org
		' element parameters.
		If p_orgelementid.HasValue Then
		database.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
		database.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The size must be set after AddParameter, because the parameter is only found by name in
		' cmd.Parameters once it has been added.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' Execution mode depends only on whether transaction is Nothing. The connection-string
		' name plays no part in this choice.
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		' The CType to String is safe to do here because DBNull has already been ruled out.
		' Converting DBNull to String would throw.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' This is the same connection-ownership rule used throughout the file.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
	Public Shared Function pr_x_r_unPassClearingTransaction( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
	Return pr_x_r_unPassClearingTransaction(Nothing, return_value, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassClearingTransaction( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
	' Uses a named connection string with no transaction. Nothing or "" uses the configured
	' default.
	Return	pr_x_r_unPassClearingTransaction(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_r_unPassClearingTransaction( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
		' Joins the caller's transaction on the default connection.
		Return	pr_x_r_unPassClearingTransaction(transaction, return_value, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassClearingTransaction( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' Database selection follows the same fallback rule: a null or empty name resolves to
           ' ConfigManager.ConnectionStringName.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassClearingTransaction")
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' @error is bound before @debug, matching the order used for the other procedures in this
		' file.
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' With no transaction, ExecuteDataSet opens a connection for this call alone.
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		' A non-NULL @error replaces the caller's string, even when that replacement is an empty
		' string.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' A caller-supplied transaction keeps its connection open after this call returns.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
	'''<summary>
	'''Executes <c>pr_x_r_unPassEcsTrans</c> stored procedure
	'''</summary>
	'''
	Public Shared Function pr_x_r_unPassEcsTrans(ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
	' Standalone call on the default connection. For example, pr_x_r_unPassEcsTrans(rv, 7, err,
	' True) sends org element 7 with debug on.
	Return pr_x_r_unPassEcsTrans(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassEcsTrans( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
	' Passes the named connection on, with no transaction.
	Return	pr_x_r_unPassEcsTrans(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_r_unPassEcsTrans( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
		' Runs within the caller's transaction on the default connection string.
		Return	pr_x_r_unPassEcsTrans(transaction, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassEcsTrans( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByVal p_orgelementid As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' Resolves the database by the same rule as the other methods.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassEcsTrans")
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The name here is "@p_OrgElementId", in this procedure's casing. An absent value is sent
		' as NULL.
		If p_orgelementid.HasValue Then
		database.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
		database.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		' Leaving debug without a value sends NULL, so the procedure's own handling of NULL
		' applies.
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' The command runs inside the supplied transaction only when transaction is not Nothing.
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		' Return status and @error are copied back only after a successful execution.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' The connection is closed only when no transaction was supplied.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
	''' <summary>
	''' pr_x_r_unPassFDRTransaction also has no org element parameter. This overload uses no
	''' transaction and the default connection.
	''' </summary>
	Public Shared Function pr_x_r_unPassFDRTransaction( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
	Return pr_x_r_unPassFDRTransaction(Nothing, return_value, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassFDRTransaction( _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
	' Uses a named connection without a transaction. An empty name falls back to the configured
	' default.
	Return	pr_x_r_unPassFDRTransaction(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_r_unPassFDRTransaction( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean)) As DataSet
		' Runs inside the caller's transaction on the default connection.
		Return	pr_x_r_unPassFDRTransaction(transaction, return_value, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_r_unPassFDRTransaction( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of System.Int32), _
	ByRef [error] As System.String, _
	ByVal debug As Nullable(Of System.Boolean), _
	ByVal connectionStringName As String) As DataSet
           ' The database is built per call from the chosen connection-string name.
           Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = database.GetStoredProcCommand("pr_x_r_unPassFDRTransaction")
		' Only RETURN_VALUE, @error and @debug are bound for this procedure.
		database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' This chooses between a standalone connection and the caller's transaction.
		If transaction Is Nothing Then
		ds = database.ExecuteDataSet(cmd)
		Else
		ds = database.ExecuteDataSet(cmd, transaction)
		End If
		If Not (IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
		return_value = database.GetParameterValue(cmd, "@RETURN_VALUE")
		End If
		' The caller's [error] is updated only when the procedure returns a non-NULL value.
		If Not (IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
		[error] = CType(database.GetParameterValue(cmd, "@error"),System.String)
		End If
		Return ds
		Catch e As Exception
		Throw e
		Finally
		' The connection is left open when it belongs to a caller-supplied transaction.
		If  transaction Is Nothing AndAlso (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then 
		cmd.Connection.Close()
		End If
		End Try
	End Function
	
End Class
