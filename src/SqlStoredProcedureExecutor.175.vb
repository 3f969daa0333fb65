' Wraps SQL Server stored procedures as shared functions, with four overloads per procedure that
' differ only in whether a DbTransaction and a connection string name are supplied. The shorter
' overloads forward to the longest one, passing Nothing for whatever they lack. The longest
' overload chooses a Database from the given name or the ConfigManager default and builds a
' stored-procedure command. It maps each argument to a typed parameter or to DBNull, fills a
' DataSet, and then copies the return status and the @error text back through ByRef arguments.
' Without a transaction the method closes the command's connection itself; with one, the
' connection is left to the transaction's owner.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
		
	
''' <summary>
''' Simplest entry point: runs pr_re_ReconciliationRollBack outside any transaction on the default
''' connection string by forwarding Nothing for both.
''' </summary>
Public Shared Function pr_re_ReconciliationRollBack(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	' DirectCast gives Nothing the DbTransaction type, so the call binds explicitly to the
	' transaction-taking overload.
	Return pr_re_ReconciliationRollBack(DirectCast(Nothing, DbTransaction), return_value, accountid, reconciliationdate, [error], debug, Nothing)
End Function
	''' <summary>
	''' Same as the overload above but on a named connection string; a Nothing or empty name still
	''' falls back to the default in the full overload.
	''' </summary>
	Public Shared Function pr_re_ReconciliationRollBack(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Return pr_re_ReconciliationRollBack(DirectCast(Nothing, DbTransaction), return_value, accountid, reconciliationdate, [error], debug, connectionStringName)
End Function


''' <summary>
''' Runs inside the caller's transaction; the caller keeps ownership of that transaction and of its
''' open connection.
''' </summary>
Public Shared Function pr_re_ReconciliationRollBack(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_ReconciliationRollBack(transaction, return_value, accountid, reconciliationdate, [error], debug, Nothing)
End Function

 ''' <summary>
 ''' Does the work for every other pr_re_ReconciliationRollBack overload. return_value and [error]
 ''' are ByRef so that the procedure's status and message reach the caller, but each is overwritten
 ''' only when the database returns a non-null value; a caller that needs a known default must set
 ''' it before the call.
 ''' </summary>
 Public Shared Function pr_re_ReconciliationRollBack(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

       Dim db As Database
       ' IsNullOrEmpty treats both Nothing and an empty name as no name, so either one selects the
       ' ConfigManager.ConnectionStringName database instead of failing.
       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If

       ' GetStoredProcCommand makes this a stored-procedure command, so SqlClient binds parameters
       ' by name; every name added below must match a parameter of the procedure.
       Dim cmd As DbCommand = db.GetStoredProcCommand("pr_re_ReconciliationRollBack")

       ' With ReturnValue direction the value passed in is not sent; the parameter only receives
       ' the integer from the procedure's RETURN after execution.
       db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	' A Nullable holding Nothing becomes DBNull.Value, which sends an explicit SQL NULL; a
	' parameter whose Value is Nothing would instead count as not supplied.
	If accountid IsNot Nothing Then
		db.AddParameter(cmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
	Else
		db.AddParameter(cmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	If reconciliationdate IsNot Nothing Then
		' DbType.DateTime maps to SQL Server datetime, so a DateTime before the year 1753 is out
		' of that type's range and makes execution fail.
		db.AddParameter(cmd, "@ReconciliationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, reconciliationdate)
	Else
		db.AddParameter(cmd, "@ReconciliationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	' @error is both sent and read back: any message passed in reaches the procedure, and the
	' procedure's message replaces it on return.
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' A variable-length output parameter needs an explicit Size; 4000 caps the message read back,
	' so a 5000-character message arrives cut to its first 4000 characters.
	cmd.Parameters("@error").Size = 4000

	' A null debug flag is sent as SQL NULL, which leaves the outcome to how the procedure treats
	' a NULL flag.
	If debug IsNot Nothing Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If



	' The execution steps sit inside Try so that the Finally block closes the connection even when
	' execution throws.
	Try
		' Every call takes its timeout from ConfigManager.CommandTimeOut; DbCommand.CommandTimeout
		' is measured in seconds.
		cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet
		' Without a transaction, Enterprise Library obtains a connection for this call; with one,
		' the command runs on the transaction's connection and inside its scope.
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(cmd)
		Else
				ds = db.ExecuteDataSet(cmd, transaction)
		End If


		' Output and return values are read only after ExecuteDataSet has consumed all result
		' sets, because that is when SQL Server delivers them. The DBNull check keeps the caller's
		' value, so a caller's 0 stays 0 if nothing came back.
		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			' The boxed Integer held by the parameter unboxes directly into Nullable(Of Integer).
			return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			' CStr turns the non-null output into a String for the ByRef argument.
			[error] = CStr(db.GetParameterValue(cmd, "@error"))
		End If

		Return ds
	Catch ex As Exception
			' Exceptions reach the caller; the ByRef outputs are then left as passed in, because
			' they are assigned only after a successful execution.
			Throw ex
			
	Finally
		' The connection is closed only when this call owns it; closing a transaction's connection
		' would break the caller's later commands in that transaction.
		If transaction Is Nothing Then
			' The Nothing check covers a command that never got a connection, for example when
			' execution failed before one was attached.
			If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End If
	End Try
End Function


	
''' <summary>
''' Entry point for pr_re_TLedgerEntryGridData with no transaction and the default connection
''' string; the other overloads follow the same forwarding pattern as the rollback wrapper.
''' </summary>
Public Shared Function pr_re_TLedgerEntryGridData(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_TLedgerEntryGridData(DirectCast(Nothing, DbTransaction), return_value, accountid, month, year, [error], debug, Nothing)
End Function
	Public Shared Function pr_re_TLedgerEntryGridData(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Return pr_re_TLedgerEntryGridData(DirectCast(Nothing, DbTransaction), return_value, accountid, month, year, [error], debug, connectionStringName)
End Function


Public Shared Function pr_re_TLedgerEntryGridData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_TLedgerEntryGridData(transaction, return_value, accountid, month, year, [error], debug, Nothing)
End Function

 Public Shared Function pr_re_TLedgerEntryGridData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

       Dim db As Database
       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If

       Dim cmd As DbCommand = db.GetStoredProcCommand("pr_re_TLedgerEntryGridData")

       db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	' Each filter is mapped on its own, so any mix is allowed; for example, accountid 5 with month
	' and year Nothing sends 5, NULL, NULL.
	If accountid IsNot Nothing Then
		db.AddParameter(cmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
	Else
		db.AddParameter(cmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	If month IsNot Nothing Then
		db.AddParameter(cmd, "@Month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, month)
	Else
		db.AddParameter(cmd, "@Month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	If year IsNot Nothing Then
		db.AddParameter(cmd, "@Year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, year)
	Else
		db.AddParameter(cmd, "@Year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	' Follows the same @error contract as the other wrappers: sent and returned, capped at 4000
	' characters.
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000

	If debug IsNot Nothing Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If



	Try
		' The timeout is set before execution in both branches, so transactional and standalone
		' calls share the same limit.
		cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(cmd)
		Else
				ds = db.ExecuteDataSet(cmd, transaction)
		End If


		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			[error] = CStr(db.GetParameterValue(cmd, "@error"))
		End If

		Return ds
	Catch ex As Exception
			Throw ex
			
	Finally
		' As in the other wrappers, only a connection that this call obtained is closed.
		If transaction Is Nothing Then
			If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End If
	End Try
End Function


	
''' <summary>
''' Entry point for pr_re_UpdatebalanceOnReconciliation; its parameters match
''' pr_re_ReconciliationRollBack, so both take the same account and date values.
''' </summary>
Public Shared Function pr_re_UpdatebalanceOnReconciliation(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_UpdatebalanceOnReconciliation(DirectCast(Nothing, DbTransaction), return_value, accountid, reconciliationdate, [error], debug, Nothing)
End Function
	Public Shared Function pr_re_UpdatebalanceOnReconciliation(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Return pr_re_UpdatebalanceOnReconciliation(DirectCast(Nothing, DbTransaction), return_value, accountid, reconciliationdate, [error], debug, connectionStringName)
End Function


Public Shared Function pr_re_UpdatebalanceOnReconciliation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_UpdatebalanceOnReconciliation(transaction, return_value, accountid, reconciliationdate, [error], debug, Nothing)
End Function

 ''' <summary>
 ''' Same shape as the rollback wrapper; the two differ only in the procedure name passed to
 ''' GetStoredProcCommand.
 ''' </summary>
 Public Shared Function pr_re_UpdatebalanceOnReconciliation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal reconciliationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

       Dim db As Database
       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If

       Dim cmd As DbCommand = db.GetStoredProcCommand("pr_re_UpdatebalanceOnReconciliation")

       db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	If accountid IsNot Nothing Then
		db.AddParameter(cmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
	Else
		db.AddParameter(cmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	If reconciliationdate IsNot Nothing Then
		' The date goes out as DbType.DateTime, so the same range limit applies as in the rollback
		' wrapper.
		db.AddParameter(cmd, "@ReconciliationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, reconciliationdate)
	Else
		db.AddParameter(cmd, "@ReconciliationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000

	If debug IsNot Nothing Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If



	Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(cmd)
		Else
				ds = db.ExecuteDataSet(cmd, transaction)
		End If


		' A non-null status replaces return_value; a null one leaves the caller's value unchanged.
		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			[error] = CStr(db.GetParameterValue(cmd, "@error"))
		End If

		Return ds
	Catch ex As Exception
			Throw ex
			
	Finally
		If transaction Is Nothing Then
			If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End If
	End Try
End Function


	
''' <summary>
''' Entry point for pr_re_UserAuthorization; loginid and userpassword are plain strings, so Nothing,
''' rather than an empty Nullable, marks an absent value.
''' </summary>
Public Shared Function pr_re_UserAuthorization(ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_UserAuthorization(DirectCast(Nothing, DbTransaction), return_value, loginid, userpassword, [error], debug, Nothing)
End Function
	Public Shared Function pr_re_UserAuthorization(ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Return pr_re_UserAuthorization(DirectCast(Nothing, DbTransaction), return_value, loginid, userpassword, [error], debug, connectionStringName)
End Function


Public Shared Function pr_re_UserAuthorization(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_re_UserAuthorization(transaction, return_value, loginid, userpassword, [error], debug, Nothing)
End Function

 ''' <summary>
 ''' Builds and runs pr_re_UserAuthorization the same way as the other wrappers, with two sized
 ''' string inputs.
 ''' </summary>
 Public Shared Function pr_re_UserAuthorization(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loginid As String, ByVal userpassword As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

       Dim db As Database
       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If

       Dim cmd As DbCommand = db.GetStoredProcCommand("pr_re_UserAuthorization")

       db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	' The null test is IsNot Nothing, so an empty string is sent as an empty value rather than as
	' SQL NULL.
	If loginid IsNot Nothing Then
		db.AddParameter(cmd, "@loginId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, loginid)
	Else
		db.AddParameter(cmd, "@loginId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Size is set after either branch, so it applies to both; SqlClient truncates longer input, so
	' a 25-character login reaches the procedure as its first 20 characters.
	cmd.Parameters("@loginId").Size = 20

	If userpassword IsNot Nothing Then
		db.AddParameter(cmd, "@userPassword", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, userpassword)
	Else
		db.AddParameter(cmd, "@userPassword", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The password value has the same 20-character limit, applied the same way.
	cmd.Parameters("@userPassword").Size = 20

	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000

	If debug IsNot Nothing Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If



	Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(cmd)
		Else
				ds = db.ExecuteDataSet(cmd, transaction)
		End If


		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			[error] = CStr(db.GetParameterValue(cmd, "@error"))
		End If

		Return ds
	Catch ex As Exception
			Throw ex
			
	Finally
		' A caller-supplied transaction keeps its connection open here, matching the other
		' wrappers.
		If transaction Is Nothing Then
			If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End If
	End Try
End Function


	
Public Shared Function pr_rp_CheckUserEnter(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_rp_CheckUserEnter(DirectCast(Nothing, DbTransaction), return_value, [error], debug, Nothing)
End Function
	Public Shared Function pr_rp_CheckUserEnter(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Return pr_rp_CheckUserEnter(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
End Function


Public Shared Function pr_rp_CheckUserEnter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_rp_CheckUserEnter(transaction, return_value, [error], debug, Nothing)
End Function

 Public Shared Function pr_rp_CheckUserEnter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

       Dim db As Database
       If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
       Else
           db = DatabaseFactory.CreateDatabase(connectionStringName)
       End If

       Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_CheckUserEnter")

       db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000

	If debug IsNot Nothing Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If



	Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet
		If transaction Is Nothing Then
			ds = db.ExecuteDataSet(cmd)
		Else
				ds = db.ExecuteDataSet(cmd, transaction)
		End If


		' The status and @error are read back exactly as in the wrappers above.
		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			[error] = CStr(db.GetParameterValue(cmd, "@error"))
		End If

		Return ds
	Catch ex As Exception
			Throw ex
			
	Finally
		If transaction Is Nothing Then
			If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End If
	End Try
End Function


	
''' <summary>
''' Entry point for pr_rp_CrrSlr; besides return_value and [error], return_query is also ByRef and
''' forwarded as ByRef, so whatever the target overload assigns to it reaches the caller.
''' </summary>
Public Shared Function pr_rp_CrrSlr(ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	' Forwards Nothing for both the transaction and the connection name, like every no-transaction
	' entry point in this class.
	Return pr_rp_CrrSlr(DirectCast(Nothing, DbTransaction), return_value, dateupto, periodictype, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
End Function
	''' <summary>
	''' Uses a named connection string with no transaction; the name is passed through unchanged.
	''' </summary>
	Public Shared Function pr_rp_CrrSlr(ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Return pr_rp_CrrSlr(DirectCast(Nothing, DbTransaction), return_value, dateupto, periodictype, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
End Function


''' <summary>
''' Runs in the caller's transaction and forwards Nothing as the connection name.
''' </summary>
Public Shared Function pr_rp_CrrSlr(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
	Return pr_rp_CrrSlr(transaction, return_value, dateupto, periodictype, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
End Function

End Class
