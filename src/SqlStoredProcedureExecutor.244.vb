' Calls SQL Server stored procedures through Enterprise Library's Database class and returns each
' procedure's result sets as a DataSet. Each procedure has a group of overloads: the shorter ones
' fill in Nothing for the transaction, the connection name or both, and pass everything else on to
' the fullest overload. That overload resolves the database and builds the command. It maps every
' Nullable argument to a typed parameter, or to DBNull when unset, then runs the command inside or
' outside the caller's transaction. On success it copies the return code and error text back
' through ByRef arguments. ConfigManager supplies the default connection name and the timeout for
' every call.
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	Public Shared Function pr_x_InsertAbnormalBalancesBRanchHoConnSame(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_workingdate As System.Nullable(Of System.DateTime), ByVal p_userid As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
	  Dim _database As Database 
	  ' Both Nothing and an empty name fall back to the connection name held by ConfigManager, so
	  ' the two are treated identically.
	  If String.IsNullOrEmpty(connectionStringName) Then
		  _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	  Else
		  _database = DatabaseFactory.CreateDatabase(connectionStringName)
	  End If

	  Dim dbCommand As Common.DbCommand 
	  ' Parameters are added by name below rather than discovered from the server, so each name
	  ' and type has to match the procedure's declaration.
	  dbCommand = _database.GetStoredProcCommand("pr_x_InsertAbnormalBalancesBRanchHoConnSame")

	  '@RETURN_VALUE 
	_database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
 '@p_OrgElementId 
	If p_orgelementid IsNot Nothing Then
		' Each Nullable input is sent as its value when set and as DBNull when Nothing, so the
		' procedure receives SQL NULL. The same pattern is used for every input in this file.
		_database.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
	Else
		_database.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@p_WorkingDate 
	If p_workingdate IsNot Nothing Then
		' The full DateTime is sent, time of day included; nothing here trims it to a date.
		_database.AddParameter(dbCommand, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
	Else
		_database.AddParameter(dbCommand, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@p_userid 
	If p_userid IsNot Nothing Then
		_database.AddParameter(dbCommand, "@p_userid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
	Else
		_database.AddParameter(dbCommand, "@p_userid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@error 
	_database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' Fixes the room for @error at 4000 characters, so the returned message is not sized by
	' whatever text the caller passed in.
	dbCommand.Parameters("@error").Size = 4000 
	'@debug 
	If [debug] IsNot Nothing Then
		' When debug is Nothing the procedure receives NULL for @debug rather than False.
		_database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
	Else
		_database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
		' Assigned only by one of the two ExecuteDataSet calls, so any path that reaches the
		' Return has a value.
		Dim dataSetReturnValue As DataSet
		Try
		  ' Applied on every call from ConfigManager; in ADO.NET this is in seconds, and 0 means
		  ' no limit.
		  dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
		  ' Without a transaction, Enterprise Library supplies a connection for this call alone.
		  ' With one, the command runs on the transaction's connection, so its work commits or
		  ' rolls back together with the caller's other commands.
		  If transaction Is Nothing Then
				  dataSetReturnValue = _database.ExecuteDataSet(dbCommand)
			  Else
				  dataSetReturnValue = _database.ExecuteDataSet(dbCommand, transaction)
			  End If
			' Output values are only filled once execution has finished. A NULL return code leaves
			' return_value as the caller passed it. Example: the caller passes Nothing and the
			' procedure ends with RETURN 5, so return_value becomes 5.
			If Not IsDBNull(_database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
		return_value = DirectCast(_database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
	End If
	
			If Not IsDBNull(_database.GetParameterValue(dbCommand, "@error")) Then
		' When the procedure leaves @error NULL, [error] keeps the text that was passed in instead
		' of being cleared.
		[error] = CStr(_database.GetParameterValue(dbCommand, "@error"))
	End If
	
		  Return dataSetReturnValue
		Catch ex As Exception
		  ' If execution fails, the exception reaches the caller after the Finally block runs, and
		  ' the ByRef outputs still hold the caller's own values.
		  Throw ex
		Finally
			' A connection is closed only when no transaction was given. A transaction's
			' connection belongs to the caller, who still needs it open to commit or roll back.
			If transaction Is Nothing Then    
			' The null and state checks turn the close into a no-op when no connection is attached
			' or it is already closed.
			If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
		 
		 dbCommand.Connection.Close()
		 
		End If
		End If
	  End Try
	End Function
	
	''' <summary>
	''' Shortest form: no transaction and the configured connection. Its ByRef arguments are passed
	''' on ByRef, so values set by the full overload reach this method's caller.
	''' </summary>
	Public Shared Function pr_x_InwardClearingLotPosting(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean)) As DataSet
	  Dim result As DataSet = pr_x_InwardClearingLotPosting(Nothing, return_value, p_inwardclearinglotid, p_enteredby, [error], [debug], Nothing)
	  Return result
	End Function
	
	''' <summary>
	''' Runs against a named connection; Nothing or an empty name still selects the configured
	''' default.
	''' </summary>
	Public Shared Function pr_x_InwardClearingLotPosting(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
	  Dim result As DataSet = pr_x_InwardClearingLotPosting(Nothing, return_value, p_inwardclearinglotid, p_enteredby, [error], [debug], connectionStringName)
	  Return result
	End Function

	''' <summary>
	''' Joins the caller's transaction. The connection actually used is the transaction's own, not
	''' one resolved from the connection name.
	''' </summary>
	Public Shared Function pr_x_InwardClearingLotPosting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean)) As DataSet
	  Dim result As DataSet = pr_x_InwardClearingLotPosting(transaction, return_value, p_inwardclearinglotid, p_enteredby, [error], [debug], Nothing)
	  Return result
	End Function
	
	''' <summary>
	''' Posts one inward clearing lot for the entering user. It follows the same resolve, bind,
	''' execute, read-back and close sequence as the procedure above, with only the lot id and
	''' entered-by inputs differing.
	''' </summary>
	Public Shared Function pr_x_InwardClearingLotPosting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
	  Dim _database As Database 
	  If String.IsNullOrEmpty(connectionStringName) Then
		  _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	  Else
		  _database = DatabaseFactory.CreateDatabase(connectionStringName)
	  End If

	  Dim dbCommand As Common.DbCommand 
	  ' SQL Server rejects the call if a parameter name added below is not declared by the
	  ' procedure.
	  dbCommand = _database.GetStoredProcCommand("pr_x_InwardClearingLotPosting")

	  '@RETURN_VALUE 
	_database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
 '@p_InwardClearingLotId 
	If p_inwardclearinglotid IsNot Nothing Then
		_database.AddParameter(dbCommand, "@p_InwardClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inwardclearinglotid)
	Else
		_database.AddParameter(dbCommand, "@p_InwardClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@p_enteredBy 
	If p_enteredby IsNot Nothing Then
		_database.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		_database.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@error 
	_database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' The size also caps what is sent in: an incoming [error] longer than 4000 characters is cut
	' before it reaches the procedure.
	dbCommand.Parameters("@error").Size = 4000 
	'@debug 
	If [debug] IsNot Nothing Then
		_database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
	Else
		_database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
		Dim dataSetReturnValue As DataSet
		Try
		  ' Set inside the Try so that a failing configuration read is handled by the same Finally
		  ' as a failing execution.
		  dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
		  If transaction Is Nothing Then
				  dataSetReturnValue = _database.ExecuteDataSet(dbCommand)
			  Else
				  dataSetReturnValue = _database.ExecuteDataSet(dbCommand, transaction)
			  End If
			' DirectCast works because the returned value is a boxed Int32, which unboxes directly
			' into Nullable(Of Integer).
			If Not IsDBNull(_database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
		return_value = DirectCast(_database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
	End If
	
			If Not IsDBNull(_database.GetParameterValue(dbCommand, "@error")) Then
		[error] = CStr(_database.GetParameterValue(dbCommand, "@error"))
	End If
	
		  ' The DataSet holds one table per result set the procedure selects, in order. A
		  ' procedure that selects nothing yields a DataSet with no tables.
		  Return dataSetReturnValue
		Catch ex As Exception
		  Throw ex
		Finally
			' When the caller's transaction is used, the connection stays open here whether
			' execution succeeded or threw.
			If transaction Is Nothing Then    
			If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
		 
		 dbCommand.Connection.Close()
		 
		End If
		End If
	  End Try
	End Function
	
	''' <summary>
	''' Cancellation variant with the default connection and no transaction. p_reason is a plain
	''' String, so Nothing is its unset value.
	''' </summary>
	Public Shared Function pr_x_InwardClearingTransactionCancellation(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_reason As System.String, ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean)) As DataSet
	  Dim result As DataSet = pr_x_InwardClearingTransactionCancellation(Nothing, return_value, p_inwardclearinglotid, p_reason, p_enteredby, [error], [debug], Nothing)
	  Return result
	End Function
	
	''' <summary>
	''' Same as the overload above, against the named connection.
	''' </summary>
	Public Shared Function pr_x_InwardClearingTransactionCancellation(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_reason As System.String, ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
	  Dim result As DataSet = pr_x_InwardClearingTransactionCancellation(Nothing, return_value, p_inwardclearinglotid, p_reason, p_enteredby, [error], [debug], connectionStringName)
	  Return result
	End Function

	''' <summary>
	''' Same as the first overload, inside the caller's transaction; the procedure's changes then
	''' share that transaction's commit or rollback.
	''' </summary>
	Public Shared Function pr_x_InwardClearingTransactionCancellation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_reason As System.String, ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean)) As DataSet
	  Dim result As DataSet = pr_x_InwardClearingTransactionCancellation(transaction, return_value, p_inwardclearinglotid, p_reason, p_enteredby, [error], [debug], Nothing)
	  Return result
	End Function
	
	''' <summary>
	''' Adds a free-text reason to the lot id and entered-by inputs. It otherwise binds, executes
	''' and reads back exactly like the lot posting overload.
	''' </summary>
	Public Shared Function pr_x_InwardClearingTransactionCancellation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardclearinglotid As System.Nullable(Of System.Int32), ByVal p_reason As System.String, ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
	  Dim _database As Database 
	  If String.IsNullOrEmpty(connectionStringName) Then
		  _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	  Else
		  _database = DatabaseFactory.CreateDatabase(connectionStringName)
	  End If

	  Dim dbCommand As Common.DbCommand 
	  dbCommand = _database.GetStoredProcCommand("pr_x_InwardClearingTransactionCancellation")

	  '@RETURN_VALUE 
	_database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
 '@p_InwardClearingLotId 
	If p_inwardclearinglotid IsNot Nothing Then
		_database.AddParameter(dbCommand, "@p_InwardClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inwardclearinglotid)
	Else
		_database.AddParameter(dbCommand, "@p_InwardClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@p_Reason 
	If p_reason IsNot Nothing Then
		' The reason is bound as AnsiString, the same type used for @error.
		_database.AddParameter(dbCommand, "@p_Reason", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_reason)
	Else
		_database.AddParameter(dbCommand, "@p_Reason", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Set after either branch, so the 4000-character limit applies whether a reason or NULL is
	' sent. A longer reason is cut to 4000 characters before sending.
	dbCommand.Parameters("@p_Reason").Size = 4000
	
'@p_enteredBy 
	If p_enteredby IsNot Nothing Then
		_database.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		_database.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
 '@error 
	_database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000 
	'@debug 
	If [debug] IsNot Nothing Then
		_database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
	Else
		_database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	
		Dim dataSetReturnValue As DataSet
		Try
		  ' Every call re-reads the timeout, so a changed ConfigManager value applies from the
		  ' next call onward.
		  dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
		  If transaction Is Nothing Then
				  ' The returned DataSet is built in memory, so it stays usable after the
				  ' connection is closed in the Finally block.
				  dataSetReturnValue = _database.ExecuteDataSet(dbCommand)
			  Else
				  dataSetReturnValue = _database.ExecuteDataSet(dbCommand, transaction)
			  End If
			' The return code is read before @error. Both are looked up by the same names used
			' when they were added, so renaming one means changing both places.
			If Not IsDBNull(_database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
		return_value = DirectCast(_database.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
	End If
	
			If Not IsDBNull(_database.GetParameterValue(dbCommand, "@error")) Then
		[error] = CStr(_database.GetParameterValue(dbCommand, "@error"))
	End If
	
		  ' The Finally block still runs after this Return, so the connection is closed before the
		  ' caller receives the DataSet.
		  Return dataSetReturnValue
		Catch ex As Exception
		  Throw ex
		Finally
			' The transaction check mirrors the choice made at execution time, so only the
			' connection the command ran on outside a transaction is closed.
			If transaction Is Nothing Then    
			If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
		 
		 dbCommand.Connection.Close()
		 
		End If
		End If
	  End Try
	End Function
	
	''' <summary>
	''' No transaction and the default connection. Along with return_value and [error],
	''' p_out_transactionid and p_out_returnid are ByRef, so whatever the receiving overload assigns
	''' to them comes back to this caller.
	''' </summary>
	Public Shared Function pr_x_InwardReturnTransaction(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardreturntransactionid As System.Nullable(Of System.Int32), ByVal p_accountheadid As System.Nullable(Of System.Int32), ByVal p_accountid As System.Nullable(Of System.Int32), ByVal p_instrumenttypeid As System.Nullable(Of System.Int32), ByVal p_instrumentnumber As System.String, ByVal p_instrumentdate As System.Nullable(Of System.DateTime), ByVal p_amount As System.Nullable(Of System.Decimal), ByVal p_reasoncode As System.Nullable(Of System.Int32), ByVal p_remarks As System.String, ByVal p_returncharges As System.Nullable(Of System.Decimal), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_banklistid As System.Nullable(Of System.Int32), ByVal p_branchlistid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef p_out_transactionid As System.Nullable(Of System.Int32), ByRef p_out_returnid As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean)) As DataSet
	  ' The arguments are passed on in declaration order. The two Nothing values fill the
	  ' transaction and connection name slots at either end.
	  Dim result As DataSet = pr_x_InwardReturnTransaction(Nothing, return_value, p_inwardreturntransactionid, p_accountheadid, p_accountid, p_instrumenttypeid, p_instrumentnumber, p_instrumentdate, p_amount, p_reasoncode, p_remarks, p_returncharges, p_transactiondate, p_banklistid, p_branchlistid, p_orgelementid, p_enteredby, p_out_transactionid, p_out_returnid, [error], [debug], Nothing)
	  Return result
	End Function
	
	''' <summary>
	''' Same as above, but uses the named connection; an empty or Nothing name still means the
	''' configured default.
	''' </summary>
	Public Shared Function pr_x_InwardReturnTransaction(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardreturntransactionid As System.Nullable(Of System.Int32), ByVal p_accountheadid As System.Nullable(Of System.Int32), ByVal p_accountid As System.Nullable(Of System.Int32), ByVal p_instrumenttypeid As System.Nullable(Of System.Int32), ByVal p_instrumentnumber As System.String, ByVal p_instrumentdate As System.Nullable(Of System.DateTime), ByVal p_amount As System.Nullable(Of System.Decimal), ByVal p_reasoncode As System.Nullable(Of System.Int32), ByVal p_remarks As System.String, ByVal p_returncharges As System.Nullable(Of System.Decimal), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_banklistid As System.Nullable(Of System.Int32), ByVal p_branchlistid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef p_out_transactionid As System.Nullable(Of System.Int32), ByRef p_out_returnid As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
	  Dim result As DataSet = pr_x_InwardReturnTransaction(Nothing, return_value, p_inwardreturntransactionid, p_accountheadid, p_accountid, p_instrumenttypeid, p_instrumentnumber, p_instrumentdate, p_amount, p_reasoncode, p_remarks, p_returncharges, p_transactiondate, p_banklistid, p_branchlistid, p_orgelementid, p_enteredby, p_out_transactionid, p_out_returnid, [error], [debug], connectionStringName)
	  Return result
	End Function

	''' <summary>
	''' Runs inside the caller's transaction; the connection name passed on is Nothing, so the
	''' default name applies.
	''' </summary>
	Public Shared Function pr_x_InwardReturnTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_inwardreturntransactionid As System.Nullable(Of System.Int32), ByVal p_accountheadid As System.Nullable(Of System.Int32), ByVal p_accountid As System.Nullable(Of System.Int32), ByVal p_instrumenttypeid As System.Nullable(Of System.Int32), ByVal p_instrumentnumber As System.String, ByVal p_instrumentdate As System.Nullable(Of System.DateTime), ByVal p_amount As System.Nullable(Of System.Decimal), ByVal p_reasoncode As System.Nullable(Of System.Int32), ByVal p_remarks As System.String, ByVal p_returncharges As System.Nullable(Of System.Decimal), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_banklistid As System.Nullable(Of System.Int32), ByVal p_branchlistid As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_enteredby As System.Nullable(Of System.Int32), ByRef p_out_transactionid As System.Nullable(Of System.Int32), ByRef p_out_returnid As System.Nullable(Of System.Int32), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of System.Boolean)) As DataSet
	  ' Forwards the transaction first and Nothing last, leaving the connection name to the
	  ' default rule.
	  Dim result As DataSet = pr_x_InwardReturnTransaction(transaction, return_value, p_inwardreturntransactionid, p_accountheadid, p_accountid, p_instrumenttypeid, p_instrumentnumber, p_instrumentdate, p_amount, p_reasoncode, p_remarks, p_returncharges, p_transactiondate, p_banklistid, p_branchlistid, p_orgelementid, p_enteredby, p_out_transactionid, p_out_returnid, [error], [debug], Nothing)
	  Return result
	End Function
	
End Class
