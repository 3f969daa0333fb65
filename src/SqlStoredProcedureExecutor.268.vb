' Wraps SQL Server stored procedures for dormant accounts and one fixed-deposit interest routine
' as shared functions that return each procedure's result sets as a DataSet. Each procedure has up
' to four overloads. The shorter ones fill in Nothing for the transaction, the connection-string
' name or both, then forward to the full overload. The full overload picks a Database from the
' Enterprise Library factory and builds the stored-procedure command, mapping each missing
' argument to SQL NULL. It runs the command inside or outside the caller's transaction, then
' copies the return value and output parameters back through the ByRef arguments. Callers must
' read return_value and [error] after the call, because the procedures report status through them
' rather than through the DataSet.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
 
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	#Region "pr_x_dormantAccountPass"
'-----------------------------------------------
Public Shared Function pr_x_dormantAccountPass(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_dormanttransactionxml As String , ByVal p_passingofficer As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' A null or empty connectionStringName falls back to ConfigManager.ConnectionStringName, so ""
	' and Nothing both select the configured default database; any other text must name a
	' configured connection string.
	Dim db As Database
	If (String.IsNullOrEmpty(connectionStringName)) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	' The procedure name and the parameter names added below must match the database procedure
	' exactly, because SqlClient binds stored-procedure parameters by name.
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_dormantAccountPass")

	' Direction ReturnValue means the server fills this slot with the procedure's RETURN code, so
	' the incoming return_value is not used as input; it is read back after execution.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' A Nothing string is sent as DBNull so the procedure sees SQL NULL; an empty string is still
	' sent as an empty string, not NULL.
	If p_dormanttransactionxml IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_dormantTransactionXml", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, p_dormanttransactionxml)
	Else
		db.AddParameter(dbCommand, "@p_dormantTransactionXml", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Caps the AnsiString payload at 4000 characters, so SqlClient sends only the first 4000
	' characters of a longer XML string.
	dbCommand.Parameters("@p_dormantTransactionXml").Size = 4000
	' A Nullable with no value becomes DBNull, so the procedure gets NULL instead of 0 for an
	' unset officer id.
	If p_passingofficer.HasValue Then
		db.AddParameter(dbCommand, "@p_passingOfficer", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_passingofficer)
	Else
		db.AddParameter(dbCommand, "@p_passingOfficer", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' InputOutput sends the caller's current [error] text in and lets the procedure overwrite it;
	' the Size of 4000 on the next line is required because SqlClient rejects a variable-length
	' output parameter whose size is 0.
	db.AddParameter(dbCommand, "@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	' An unset debug flag becomes NULL, which leaves the choice of default to the procedure.
	If debug.HasValue Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Everything from here runs under Try/Finally so a connection opened for this call is closed
	' even when execution throws.
	Try 
		' The timeout comes from ConfigManager on every call, so all procedures in this class
		' share one configured limit.
		dbcommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' Without a transaction the library manages its own connection for the call; with one, the
		' command runs on the transaction's connection, and committing or rolling back is left to
		' the caller.
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(dbCommand)
		Else
			ds = db.ExecuteDataSet(dbCommand, transaction)
		End If
		' Output values exist only after ExecuteDataSet has finished, and the DBNull test leaves
		' the caller's ByRef value unchanged when the procedure produced NULL; for example, RETURN
		' 0 sets return_value to 0.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
		End If
		' A NULL @error leaves [error] holding whatever the caller passed in, so a caller that
		' reuses a variable should clear it first.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
		End If
		' The DataSet holds one table per result set the procedure selects; a procedure that
		' selects nothing yields a DataSet with no tables.
		Return ds
	Catch ex As Exception
		Throw (ex)
	Finally
		If Transaction Is Nothing Then
			If dbCommand.Connection IsNot Nothing Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

	#End Region


	#Region "pr_x_dormantAccountSave"
'-----------------------------------------------
Public Shared Function pr_x_dormantAccountSave(ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountheadid As System.Nullable(Of Integer) , ByVal p_dormantuptodate As System.Nullable(Of Date) , ByVal p_accountidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByVal p_orgelementid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' Convenience overload with no transaction and the default connection string; it passes both
	' ByRef outputs through, so they are updated as in the full overload.
	Dim ds As DataSet = pr_x_dormantAccountSave(Nothing, return_value, p_accountheadid, p_dormantuptodate, p_accountidxml, p_enteredby, p_orgelementid, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantAccountSave(ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountheadid As System.Nullable(Of Integer) , ByVal p_dormantuptodate As System.Nullable(Of Date) , ByVal p_accountidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByVal p_orgelementid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Same as the overload above, but an explicit connectionStringName is honoured, and null or
	' empty still falls back to the default.
	Dim ds As DataSet = pr_x_dormantAccountSave( Nothing, return_value, p_accountheadid, p_dormantuptodate, p_accountidxml, p_enteredby, p_orgelementid, [error], debug, connectionStringName)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantAccountSave(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountheadid As System.Nullable(Of Integer) , ByVal p_dormantuptodate As System.Nullable(Of Date) , ByVal p_accountidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByVal p_orgelementid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' Runs inside the caller's transaction on the default connection string; the transaction's
	' connection must belong to the same database the factory resolves.
	Dim ds As DataSet = pr_x_dormantAccountSave(transaction, return_value, p_accountheadid, p_dormantuptodate, p_accountidxml, p_enteredby, p_orgelementid, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantAccountSave(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountheadid As System.Nullable(Of Integer) , ByVal p_dormantuptodate As System.Nullable(Of Date) , ByVal p_accountidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByVal p_orgelementid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Full overload that performs the call; the other three save overloads route here with Nothing
	' for any argument they omit.
	Dim db As Database
	If (String.IsNullOrEmpty(connectionStringName)) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_dormantAccountSave")

	' As in the other procedures, this slot only receives the RETURN code; the value passed in is
	' not sent as input.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An unset account head id is sent as NULL rather than 0.
	If p_accountheadid.HasValue Then
		db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	Else
		db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Dates go out as DbType.DateTime; an unset date becomes NULL, so the procedure decides what
	' an open-ended "upto" date means.
	If p_dormantuptodate.HasValue Then
		db.AddParameter(dbCommand, "@p_dormantUptoDate", DbType.DateTime,  ParameterDirection.Input, "", DataRowVersion.Current, p_dormantuptodate)
	Else
		db.AddParameter(dbCommand, "@p_dormantUptoDate", DbType.DateTime,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Nothing becomes NULL, while an empty string is sent as an empty value, which the procedure
	' receives as empty text rather than NULL.
	If p_accountidxml IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_accountIdXml", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, p_accountidxml)
	Else
		db.AddParameter(dbCommand, "@p_accountIdXml", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Limits the account-id XML to 4000 characters; a longer string is sent only up to its 4000th
	' character.
	dbCommand.Parameters("@p_accountIdXml").Size = 4000
	If p_enteredby.HasValue Then
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Each optional integer follows the same rule: no value gives NULL and any value, including 0,
	' is sent as given.
	If p_orgelementid.HasValue Then
		db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
	Else
		db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The caller's [error] is sent in and replaced by the procedure's text; Size 4000 is needed
	' for SqlClient to accept the output.
	db.AddParameter(dbCommand, "@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	If debug.HasValue Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Execution, output read-back and connection cleanup follow the same order as in
	' pr_x_dormantAccountPass.
	Try 
		dbcommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' A Nothing transaction lets the library open and release a connection for this call
		' alone.
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(dbCommand)
		Else
			ds = db.ExecuteDataSet(dbCommand, transaction)
		End If
		' Read back only after execution; a NULL return leaves the caller's return_value as it
		' was.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
		End If
		' [error] is replaced only when the procedure set a non-NULL value.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw (ex)
	Finally
		' The connection is closed only when this call created it, never under a caller's
		' transaction.
		If Transaction Is Nothing Then
			If dbCommand.Connection IsNot Nothing Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

	#End Region


	#Region "pr_x_dormantClosePassing"
'-----------------------------------------------
Public Shared Function pr_x_dormantClosePassing(ByRef return_value As System.Nullable(Of Integer) , ByVal p_dormanttransactionidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' No transaction and the default connection string; the ByRef return_value and [error] flow
	' through to the full overload and back.
	Dim ds As DataSet = pr_x_dormantClosePassing(Nothing, return_value, p_dormanttransactionidxml, p_enteredby, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantClosePassing(ByRef return_value As System.Nullable(Of Integer) , ByVal p_dormanttransactionidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Explicit connection-string name; a null or empty name still selects the configured default.
	Dim ds As DataSet = pr_x_dormantClosePassing( Nothing, return_value, p_dormanttransactionidxml, p_enteredby, [error], debug, connectionStringName)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantClosePassing(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_dormanttransactionidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' Uses the caller's transaction with the default connection string.
	Dim ds As DataSet = pr_x_dormantClosePassing(transaction, return_value, p_dormanttransactionidxml, p_enteredby, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantClosePassing(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_dormanttransactionidxml As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Full overload for closing the passing; it takes a single XML string of transaction ids plus
	' the user who entered it.
	Dim db As Database
	If (String.IsNullOrEmpty(connectionStringName)) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_dormantClosePassing")

	' Receives the procedure's RETURN code after execution; the incoming value is not sent.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' A Nothing XML string becomes NULL; an empty string is passed through unchanged.
	If p_dormanttransactionidxml IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_dormantTransactionIdXml", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, p_dormanttransactionidxml)
	Else
		db.AddParameter(dbCommand, "@p_dormantTransactionIdXml", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Only the first 4000 characters of the id XML reach the server.
	dbCommand.Parameters("@p_dormantTransactionIdXml").Size = 4000
	' An unset p_enteredby becomes NULL, not 0.
	If p_enteredby.HasValue Then
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' [error] is two-way: the caller's text goes in, and the procedure's text comes back when it
	' is not NULL.
	db.AddParameter(dbCommand, "@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	If debug.HasValue Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Same execute, read-back and cleanup sequence as the other full overloads.
	Try 
		dbcommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' Outside a transaction the library owns the connection; inside one, the caller does.
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(dbCommand)
		Else
			ds = db.ExecuteDataSet(dbCommand, transaction)
		End If
		' The DBNull check keeps the caller's previous return_value when the procedure returned
		' nothing usable.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
		End If
		' The error text is copied back only when it is non-NULL.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw (ex)
	Finally
		' The caller's transaction connection is left open so further commands and the commit can
		' still use it.
		If Transaction Is Nothing Then
			If dbCommand.Connection IsNot Nothing Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

	#End Region


	#Region "pr_x_dormantReactPassing"
'-----------------------------------------------
Public Shared Function pr_x_dormantReactPassing(ByRef return_value As System.Nullable(Of Integer) , ByVal p_transactioniddebit As System.Nullable(Of Integer) , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' No transaction and the default connection string.
	Dim ds As DataSet = pr_x_dormantReactPassing(Nothing, return_value, p_transactioniddebit, p_enteredby, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantReactPassing(ByRef return_value As System.Nullable(Of Integer) , ByVal p_transactioniddebit As System.Nullable(Of Integer) , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Explicit connection-string name, falling back to the default when it is null or empty.
	Dim ds As DataSet = pr_x_dormantReactPassing( Nothing, return_value, p_transactioniddebit, p_enteredby, [error], debug, connectionStringName)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantReactPassing(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_transactioniddebit As System.Nullable(Of Integer) , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' Caller's transaction with the default connection string.
	Dim ds As DataSet = pr_x_dormantReactPassing(transaction, return_value, p_transactioniddebit, p_enteredby, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantReactPassing(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_transactioniddebit As System.Nullable(Of Integer) , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Full overload that sends a single debit transaction id and the entering user, with no string
	' inputs besides [error].
	Dim db As Database
	If (String.IsNullOrEmpty(connectionStringName)) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_dormantReactPassing")

	' The RETURN code is captured here after execution.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An unset debit transaction id is sent as NULL.
	If p_transactioniddebit.HasValue Then
		db.AddParameter(dbCommand, "@p_transactionIdDebit", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_transactioniddebit)
	Else
		db.AddParameter(dbCommand, "@p_transactionIdDebit", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' An unset p_enteredby is sent as NULL.
	If p_enteredby.HasValue Then
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' InputOutput with Size 4000 on the next line, so the procedure can return up to 4000
	' characters of error text.
	db.AddParameter(dbCommand, "@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	If debug.HasValue Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Same execution and cleanup pattern as the other full overloads.
	Try 
		dbcommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' The transaction choice decides who owns and closes the connection.
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(dbCommand)
		Else
			ds = db.ExecuteDataSet(dbCommand, transaction)
		End If
		' A non-NULL RETURN code is copied into return_value.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
		End If
		' A non-NULL @error is copied into [error].
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw (ex)
	Finally
		' Only a connection opened for this call is closed here.
		If Transaction Is Nothing Then
			If dbCommand.Connection IsNot Nothing Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

	#End Region


	#Region "pr_x_dormantReactivation"
'-----------------------------------------------
Public Shared Function pr_x_dormantReactivation(ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountid As System.Nullable(Of Integer) , ByVal p_dormantcharges As System.Nullable(Of Decimal) , ByVal p_remarks As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef p_out_debittransactionid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' No transaction and the default connection string; p_out_debittransactionid is ByRef, so the
	' new debit id reaches the caller.
	Dim ds As DataSet = pr_x_dormantReactivation(Nothing, return_value, p_accountid, p_dormantcharges, p_remarks, p_enteredby, p_out_debittransactionid, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantReactivation(ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountid As System.Nullable(Of Integer) , ByVal p_dormantcharges As System.Nullable(Of Decimal) , ByVal p_remarks As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef p_out_debittransactionid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Explicit connection-string name, with null or empty falling back to the default.
	Dim ds As DataSet = pr_x_dormantReactivation( Nothing, return_value, p_accountid, p_dormantcharges, p_remarks, p_enteredby, p_out_debittransactionid, [error], debug, connectionStringName)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantReactivation(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountid As System.Nullable(Of Integer) , ByVal p_dormantcharges As System.Nullable(Of Decimal) , ByVal p_remarks As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef p_out_debittransactionid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' Caller's transaction with the default connection string.
	Dim ds As DataSet = pr_x_dormantReactivation(transaction, return_value, p_accountid, p_dormantcharges, p_remarks, p_enteredby, p_out_debittransactionid, [error], debug, Nothing)
	Return ds
End Function

'-----------------------------------------------
Public Shared Function pr_x_dormantReactivation(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountid As System.Nullable(Of Integer) , ByVal p_dormantcharges As System.Nullable(Of Decimal) , ByVal p_remarks As String , ByVal p_enteredby As System.Nullable(Of Integer) , ByRef p_out_debittransactionid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet 
	' Full overload; besides the usual outputs it returns the debit transaction id through
	' p_out_debittransactionid.
	Dim db As Database
	If (String.IsNullOrEmpty(connectionStringName)) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_dormantReactivation")

	' Only the server's RETURN code lands here; the passed value is not used as input.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_accountid.HasValue Then
		db.AddParameter(dbCommand, "@p_accountId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	Else
		db.AddParameter(dbCommand, "@p_accountId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The Decimal charge is sent as DbType.Currency; an unset charge becomes NULL rather than 0.
	If p_dormantcharges.HasValue Then
		db.AddParameter(dbCommand, "@p_dormantCharges", DbType.Currency,  ParameterDirection.Input, "", DataRowVersion.Current, p_dormantcharges)
	Else
		db.AddParameter(dbCommand, "@p_dormantCharges", DbType.Currency,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Nothing remarks become NULL, and an empty string stays empty.
	If p_remarks IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
	Else
		db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Remarks are capped at 100 characters; for example, a 120-character remark reaches the server
	' as its first 100 characters.
	dbCommand.Parameters("@p_remarks").Size = 100
	' An unset p_enteredby becomes NULL.
	If p_enteredby.HasValue Then
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	' InputOutput sends the caller's current id in as well as receiving the procedure's value, so
	' whatever the variable holds before the call is visible to the procedure.
	db.AddParameter(dbCommand, "@p_out_debitTransactionId", DbType.Int32,  ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_debittransactionid)


	' Error text is two-way with a 4000-character Size, as in the other procedures.
	db.AddParameter(dbCommand, "@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	' An unset debug flag becomes NULL.
	If debug.HasValue Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Execution and cleanup follow the shared pattern, with one extra output read-back.
	Try 
		dbcommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' The transaction choice decides who owns the connection.
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(dbCommand)
		Else
			ds = db.ExecuteDataSet(dbCommand, transaction)
		End If
		' The RETURN code is read back only when non-NULL.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
		End If
		' The debit id is copied back only when the procedure set a non-NULL value; otherwise the
		' caller's prior value is kept.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_debitTransactionId")) Then
			p_out_debittransactionid = db.GetParameterValue(dbCommand, "@p_out_debitTransactionId")
		End If
		' The error text is copied back when non-NULL.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw (ex)
	Finally
		' The connection stays open under a caller's transaction and is closed otherwise.
		If Transaction Is Nothing Then
			If dbCommand.Connection IsNot Nothing Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

	#End Region


	#Region "pr_x_fdInterestCalculation"
'-----------------------------------------------
Public Shared Function pr_x_fdInterestCalculation(ByRef return_value As System.Nullable(Of Integer) , ByVal p_accountheadid As System.Nullable(Of Integer) , ByVal p_fromdate As System.Nullable(Of Date) , ByVal p_todate As System.Nullable(Of Date) , ByVal p_enteredby As System.Nullable(Of Integer) , ByVal p_overwriteexistingrecords As System.Nullable(Of Boolean) , ByVal p_accountid As System.Nullable(Of Integer) , ByRef [error] As String , ByVal debug As System.Nullable(Of Boolean)) As DataSet 
	' Forwards every argument with Nothing for both the transaction and the connection-string
	' name; p_overwriteexistingrecords and p_accountid pass through unchanged, and the ByRef
	' return_value and [error] come back from that call.
	Dim ds As DataSet = pr_x_fdInterestCalculation(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_enteredby, p_overwriteexistingrecords, p_accountid, [error], debug, Nothing)
	Return ds
End Function

	#End Region


End Class
