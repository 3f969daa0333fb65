' Wraps a set of stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. Most procedures have four overloads: three fill in a Nothing transaction
' and/or a Nothing connection name and forward to the fullest overload. The fullest overload
' resolves a Database from a connection name or the configured default, then builds a
' stored-procedure command. It binds a return-value slot, each nullable input (Nothing becomes
' DBNull), an in/out @error string and a @debug flag. It runs the command inside or outside the
' caller's transaction, copies non-null @RETURN_VALUE and @error back through the ByRef arguments,
' and closes the command's connection only when it opened without a transaction.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	#REGION "pr_x_r_standingInstructionSchedule"
	
	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_standingInstructionSchedule</para>
	''' </summary>
	''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
	''' <param name="return_value">return_value</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	''' <param name="connectionStringName">Name of the connectionString in config file. Default is ConnectionString.</param>
	Public Shared Function pr_x_r_standingInstructionSchedule( _
		ByVal transaction as DbTransaction, _
		ByRef return_value as Int32?, _
		ByRef [error] As String, _
		ByVal debug As Boolean?, _
		ByVal connectionStringName as String) As DataSet
		
		' The Database comes from the Enterprise Library factory by connection-string name;
		' everything after this line works through this instance.
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
           ' Null and empty names are treated alike. Both Nothing and a zero-length name fall back
           ' to ConfigManager.ConnectionStringName, while a name such as "Reports" is passed to
           ' the factory unchanged.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

		' Creates a command whose text is the procedure name and whose type is a stored procedure,
		' so parameters are bound by name rather than spliced into SQL.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_standingInstructionSchedule")
		
		' ReturnValue direction means the incoming return_value is not sent to the server. The
		' slot only receives the procedure's RETURN code, which is read back after execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' InputOutput lets the caller's current error text reach the procedure and lets the
		' procedure overwrite it. AnsiString sends it as a non-Unicode string.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs a declared size so the provider can hold the
		' returned text. Error messages are capped at 4000 characters.
		cmd.Parameters("@error").Size = 4000

		' Nullable debug is split so that a missing flag becomes DBNull.Value, meaning the
		' procedure receives SQL NULL instead of an unset parameter. With debug = True, @debug is
		' sent as 1.
		If debug ISNOT NOTHING Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If

		' Declared outside the Try so the result can be returned after the output parameters are
		' copied.
		Dim ds As DataSet

		Try
			' The timeout is applied before either execution branch, so calls with and without a
			' transaction share the configured limit.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction the library opens and manages its own connection. With one,
			' the command joins the caller's transaction and connection, so its work commits or
			' rolls back with that transaction.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
					
			' Output values are read only after ExecuteDataSet has finished consuming the results.
			' A DBNull return leaves return_value as the caller passed it. A return of 0 is
			' assigned, since only DBNull is skipped.
			If Not IsDbNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' If the procedure leaves @error NULL, the caller's [error] keeps its prior text;
			' otherwise the procedure's message replaces it through the ByRef argument.
			If Not IsDbNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			
			Return ds
		Catch ex As Exception
			
			' Any failure from execution or from reading the outputs goes back to the caller. In
			' that case return_value and [error] keep whatever had been assigned before the
			' failure.
			Throw ex
		Finally
			' The connection is closed only when no transaction was given. A transaction's
			' connection belongs to the caller and must stay open for later commands in the same
			' transaction and for the commit or rollback.
			If transaction is nothing Then
                   ' Checks for both a null connection and its state, so the close is skipped when
                   ' the library left no connection attached or already closed it.
                   If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                       cmd.Connection.Close()
                   End If
			End If
		End Try

	End Function

	#End REGION
	
	#REGION "pr_x_r_telephoneList"
	
	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_telephoneList</para>
	''' </summary>
	''' <param name="return_value">return_value</param>
	''' <param name="p_accountheadid">p_accountheadid</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_telephoneList( _
		ByRef return_value as Int32?, _
		ByVal p_accountheadid as Int32?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Shortest overload: runs outside any transaction on the default connection by
           ' forwarding Nothing for both the transaction and the connection name.
           Return pr_x_r_telephoneList(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_telephoneList</para>
       ''' </summary>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_accountheadid">p_accountheadid</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Overriding connectionString</param>
       Public Shared Function pr_x_r_telephoneList( _
           ByRef return_value as Int32?, _
           ByVal p_accountheadid as Int32?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
           ' Forwards with no transaction but with the caller's connection name. A null or empty
           ' name still resolves to the configured default in the full overload.
           Return pr_x_r_telephoneList(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
       End Function

	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_telephoneList</para>
	''' </summary>
	''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
	''' <param name="return_value">return_value</param>
	''' <param name="p_accountheadid">p_accountheadid</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_telephoneList( _
		ByVal transaction as DbTransaction, _
		ByRef return_value as Int32?, _
		ByVal p_accountheadid as Int32?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Runs inside the caller's transaction, and forwards Nothing as the name so the
           ' configured default database is used. The transaction should belong to that database's
           ' connection.
           Return pr_x_r_telephoneList(transaction, return_value, p_accountheadid, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_telephoneList</para>
       ''' </summary>
       ''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_accountheadid">p_accountheadid</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Name of the connectionString in config file. Default is ConnectionString.</param>
       Public Shared Function pr_x_r_telephoneList( _
           ByVal transaction as DbTransaction, _
           ByRef return_value as Int32?, _
           ByVal p_accountheadid as Int32?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
		
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
           ' Resolves the database in the same way as the other procedures: a missing or empty
           ' name means ConfigManager.ConnectionStringName.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

		' This procedure takes an account-head filter plus the shared @error and @debug pair.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_telephoneList")
		
		' The return slot is bound first. Order has no effect here because stored-procedure
		' parameters are matched by name.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' p_accountheadid = 42 is sent as @p_AccountHeadId = 42. Nothing is sent as DBNull, so how
		' an absent filter is handled is left to the procedure.
		If p_accountheadid ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		' Same in/out error contract as the other wrappers: the caller's text goes in, and a
		' non-null procedure value comes back.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug ISNOT NOTHING Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If

		Dim ds As DataSet

		Try
			' The timeout is set before execution, so a slow report fails with a timeout exception
			' instead of waiting without limit.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
					
			' Copies the RETURN code back only when it is present. The Object value is converted
			' implicitly into the Int32? argument.
			If Not IsDbNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDbNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			
			Return ds
		Catch ex As Exception
			
			Throw ex
		Finally
			' Only self-managed calls close here. With a caller's transaction, the caller decides
			' when the connection ends.
			If transaction is nothing Then
                   If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                       cmd.Connection.Close()
                   End If
			End If
		End Try

	End Function

	#End REGION
	
	#REGION "pr_x_r_temp"
	
	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_temp</para>
	''' </summary>
	''' <param name="return_value">return_value</param>
	''' <param name="p_asondate">p_asondate</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_temp( _
		ByRef return_value as Int32?, _
		ByVal p_asondate as DateTime?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Default path for pr_x_r_temp: no transaction and the configured connection, forwarded
           ' to the full overload.
           Return pr_x_r_temp(Nothing, return_value, p_asondate, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_temp</para>
       ''' </summary>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_asondate">p_asondate</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Overriding connectionString</param>
       Public Shared Function pr_x_r_temp( _
           ByRef return_value as Int32?, _
           ByVal p_asondate as DateTime?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
           ' Keeps the caller's connection name but runs outside any transaction.
           Return pr_x_r_temp(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
       End Function

	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_temp</para>
	''' </summary>
	''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
	''' <param name="return_value">return_value</param>
	''' <param name="p_asondate">p_asondate</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_temp( _
		ByVal transaction as DbTransaction, _
		ByRef return_value as Int32?, _
		ByVal p_asondate as DateTime?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Joins the caller's transaction on the default connection string.
           Return pr_x_r_temp(transaction, return_value, p_asondate, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_temp</para>
       ''' </summary>
       ''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_asondate">p_asondate</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Name of the connectionString in config file. Default is ConnectionString.</param>
       Public Shared Function pr_x_r_temp( _
           ByVal transaction as DbTransaction, _
           ByRef return_value as Int32?, _
           ByVal p_asondate as DateTime?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
		
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
           ' An empty connectionStringName is not an error here; it selects the configured default
           ' database.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

		' This procedure takes one date input besides the shared error and debug parameters.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_temp")
		
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' A supplied date is sent as DbType.DateTime. Nothing becomes DBNull, so the procedure
		' sees NULL and applies its own handling for a missing date.
		If p_asondate ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The 4000-character limit applies to the text returned through @error.
		cmd.Parameters("@error").Size = 4000

		If debug ISNOT NOTHING Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If

		Dim ds As DataSet

		' All execution and output reading sit inside the Try so the Finally cleanup runs on
		' success and on failure.
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
					
			' RETURN_VALUE is populated only after the command completes. Reading it before
			' ExecuteDataSet returns would give no value.
			If Not IsDbNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDbNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			
			Return ds
		Catch ex As Exception
			
			Throw ex
		Finally
			' When no transaction is supplied, any connection still open on the command is closed,
			' whether the call succeeded or threw.
			If transaction is nothing Then
                   If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                       cmd.Connection.Close()
                   End If
			End If
		End Try

	End Function

	#End REGION
	
	#REGION "pr_x_r_termDeposit"
	
	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_termDeposit</para>
	''' </summary>
	''' <param name="return_value">return_value</param>
	''' <param name="p_trdate">p_trdate</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_termDeposit( _
		ByRef return_value as Int32?, _
		ByVal p_trdate as DateTime?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Simplest form: no transaction and the default connection; the caller supplies only
           ' the date, error and debug values.
           Return pr_x_r_termDeposit(Nothing, return_value, p_trdate, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_termDeposit</para>
       ''' </summary>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_trdate">p_trdate</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Overriding connectionString</param>
       Public Shared Function pr_x_r_termDeposit( _
           ByRef return_value as Int32?, _
           ByVal p_trdate as DateTime?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
           ' Same as the simplest form, but the database is chosen by the given connection-string
           ' name.
           Return pr_x_r_termDeposit(Nothing, return_value, p_trdate, [error], debug, connectionStringName)
       End Function

	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_termDeposit</para>
	''' </summary>
	''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
	''' <param name="return_value">return_value</param>
	''' <param name="p_trdate">p_trdate</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_termDeposit( _
		ByVal transaction as DbTransaction, _
		ByRef return_value as Int32?, _
		ByVal p_trdate as DateTime?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Runs the call inside the caller's open transaction on the default configured
           ' database.
           Return pr_x_r_termDeposit(transaction, return_value, p_trdate, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_termDeposit</para>
       ''' </summary>
       ''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_trdate">p_trdate</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Name of the connectionString in config file. Default is ConnectionString.</param>
       Public Shared Function pr_x_r_termDeposit( _
           ByVal transaction as DbTransaction, _
           ByRef return_value as Int32?, _
           ByVal p_trdate as DateTime?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
		
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
           ' Chooses between the configured default name and the caller's override before the
           ' command is built.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

		' The command name fixes which procedure runs; the parameter names below must match that
		' procedure's declared parameters.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_termDeposit")
		
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' p_trdate is sent as @p_trDate when present. When absent, an explicit DBNull is bound so
		' the parameter is still supplied.
		If p_trdate ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
		Else
			db.AddParameter(cmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		' The error parameter is bound after the inputs but read after execution; its Size is set
		' on the next line before the call runs.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug ISNOT NOTHING Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If

		Dim ds As DataSet

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Chooses between the library-managed connection and the caller's transaction. Passing
			' a transaction that belongs to another database's connection would make the call
			' fail.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
					
			' Each output is checked for DBNull separately, so a procedure can set the return code
			' without an error text, or set an error text without a return code.
			If Not IsDbNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDbNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			
			Return ds
		Catch ex As Exception
			
			Throw ex
		Finally
			' Skipped under a caller transaction, so the caller's connection remains usable after
			' this report runs.
			If transaction is nothing Then
                   If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                       cmd.Connection.Close()
                   End If
			End If
		End Try

	End Function

	#End REGION
	
	#REGION "pr_x_r_transactionDetails"
	
	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_transactionDetails</para>
	''' </summary>
	''' <param name="return_value">return_value</param>
	''' <param name="p_mode">p_mode</param>
	''' <param name="p_transactiontype">p_transactiontype</param>
	''' <param name="p_fromamount">p_fromamount</param>
	''' <param name="p_uptoamount">p_uptoamount</param>
	''' <param name="p_fromdate">p_fromdate</param>
	''' <param name="p_uptodate">p_uptodate</param>
	''' <param name="p_accountheadid">p_accountheadid</param>
	''' <param name="p_accountid">p_accountid</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_transactionDetails( _
		ByRef return_value as Int32?, _
		ByVal p_mode as Byte?, _
		ByVal p_transactiontype as Byte?, _
		ByVal p_fromamount as Decimal?, _
		ByVal p_uptoamount as Decimal?, _
		ByVal p_fromdate as DateTime?, _
		ByVal p_uptodate as DateTime?, _
		ByVal p_accountheadid as Int32?, _
		ByVal p_accountid as Int32?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Forwards all eight filters unchanged, adding no transaction and no connection
           ' override.
           Return pr_x_r_transactionDetails(Nothing, return_value, p_mode, p_transactiontype, p_fromamount, p_uptoamount, p_fromdate, p_uptodate, p_accountheadid, p_accountid, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_transactionDetails</para>
       ''' </summary>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_mode">p_mode</param>
       ''' <param name="p_transactiontype">p_transactiontype</param>
       ''' <param name="p_fromamount">p_fromamount</param>
       ''' <param name="p_uptoamount">p_uptoamount</param>
       ''' <param name="p_fromdate">p_fromdate</param>
       ''' <param name="p_uptodate">p_uptodate</param>
       ''' <param name="p_accountheadid">p_accountheadid</param>
       ''' <param name="p_accountid">p_accountid</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Overriding connectionString</param>
       Public Shared Function pr_x_r_transactionDetails( _
           ByRef return_value as Int32?, _
           ByVal p_mode as Byte?, _
           ByVal p_transactiontype as Byte?, _
           ByVal p_fromamount as Decimal?, _
           ByVal p_uptoamount as Decimal?, _
           ByVal p_fromdate as DateTime?, _
           ByVal p_uptodate as DateTime?, _
           ByVal p_accountheadid as Int32?, _
           ByVal p_accountid as Int32?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
           ' Passes the eight filters through, adding only the connection-name override and no
           ' transaction.
           Return pr_x_r_transactionDetails(Nothing, return_value, p_mode, p_transactiontype, p_fromamount, p_uptoamount, p_fromdate, p_uptodate, p_accountheadid, p_accountid, [error], debug, connectionStringName)
       End Function

	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_transactionDetails</para>
	''' </summary>
	''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
	''' <param name="return_value">return_value</param>
	''' <param name="p_mode">p_mode</param>
	''' <param name="p_transactiontype">p_transactiontype</param>
	''' <param name="p_fromamount">p_fromamount</param>
	''' <param name="p_uptoamount">p_uptoamount</param>
	''' <param name="p_fromdate">p_fromdate</param>
	''' <param name="p_uptodate">p_uptodate</param>
	''' <param name="p_accountheadid">p_accountheadid</param>
	''' <param name="p_accountid">p_accountid</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_transactionDetails( _
		ByVal transaction as DbTransaction, _
		ByRef return_value as Int32?, _
		ByVal p_mode as Byte?, _
		ByVal p_transactiontype as Byte?, _
		ByVal p_fromamount as Decimal?, _
		ByVal p_uptoamount as Decimal?, _
		ByVal p_fromdate as DateTime?, _
		ByVal p_uptodate as DateTime?, _
		ByVal p_accountheadid as Int32?, _
		ByVal p_accountid as Int32?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Passes the filters through inside the caller's transaction on the default configured
           ' database.
           Return pr_x_r_transactionDetails(transaction, return_value, p_mode, p_transactiontype, p_fromamount, p_uptoamount, p_fromdate, p_uptodate, p_accountheadid, p_accountid, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_transactionDetails</para>
       ''' </summary>
       ''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_mode">p_mode</param>
       ''' <param name="p_transactiontype">p_transactiontype</param>
       ''' <param name="p_fromamount">p_fromamount</param>
       ''' <param name="p_uptoamount">p_uptoamount</param>
       ''' <param name="p_fromdate">p_fromdate</param>
       ''' <param name="p_uptodate">p_uptodate</param>
       ''' <param name="p_accountheadid">p_accountheadid</param>
       ''' <param name="p_accountid">p_accountid</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Name of the connectionString in config file. Default is ConnectionString.</param>
       Public Shared Function pr_x_r_transactionDetails( _
           ByVal transaction as DbTransaction, _
           ByRef return_value as Int32?, _
           ByVal p_mode as Byte?, _
           ByVal p_transactiontype as Byte?, _
           ByVal p_fromamount as Decimal?, _
           ByVal p_uptoamount as Decimal?, _
           ByVal p_fromdate as DateTime?, _
           ByVal p_uptodate as DateTime?, _
           ByVal p_accountheadid as Int32?, _
           ByVal p_accountid as Int32?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
		
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
           ' Same database resolution rule: Nothing or an empty name means the configured default.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

		' The widest procedure in this group: two byte codes, an amount range, a date range, two
		' account filters, and the shared error and debug parameters.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_transactionDetails")
		
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' Byte? limits p_mode to 0–255 before it reaches the server. Nothing sends NULL, not 0, so
		' an unset mode differs from mode 0.
		If p_mode ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_mode", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
		Else
			db.AddParameter(cmd, "@p_mode", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' Bound the same way as p_mode: a byte-sized code, or DBNull when the caller leaves it
		' unset.
		If p_transactiontype ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_transactionType", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
		Else
			db.AddParameter(cmd, "@p_transactionType", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' Decimal amounts are bound as Currency. p_fromamount = 1500.25 is sent as 1500.25, and
		' Nothing sends NULL.
		If p_fromamount ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_fromAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_fromamount)
		Else
			db.AddParameter(cmd, "@p_fromAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' The upper bound is bound separately. The wrapper does not compare it with the lower
		' bound, so an inverted range reaches the procedure as given.
		If p_uptoamount ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_uptoAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_uptoamount)
		Else
			db.AddParameter(cmd, "@p_uptoAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' The start of the date range is passed as DateTime, or as DBNull when unset.
		If p_fromdate ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' Each end of the date range is nullable on its own, so either end can be left open by
		' sending NULL.
		If p_uptodate ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
		Else
			db.AddParameter(cmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' Sent under the name @p_accountHeadId, whose capitalisation differs from
		' pr_x_r_telephoneList's @p_AccountHeadId.
		If p_accountheadid ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		
		' The account filter is bound independently of the account-head filter. With both Nothing,
		' both arrive as NULL.
		If p_accountid ISNOT NOTHING Then
			db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Size is set by name after the parameter is added; the lookup relies on "@error" having
		' been added on the line above.
		cmd.Parameters("@error").Size = 4000

		If debug ISNOT NOTHING Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNULL.VALUE)
		End If

		Dim ds As DataSet

		' Runs the call, copies the outputs and returns the DataSet inside the Try, so the Finally
		' cleanup always runs afterwards.
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
					
			' A non-null RETURN code is copied to return_value after all result sets have been
			' read into ds.
			If Not IsDbNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDbNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If
			
			Return ds
		Catch ex As Exception
			
			Throw ex
		Finally
			' Connection cleanup mirrors the other wrappers: it closes only when this call owned
			' the connection.
			If transaction is nothing Then
                   If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                       cmd.Connection.Close()
                   End If
			End If
		End Try

	End Function

	#End REGION
	
	#REGION "pr_x_r_treasuryExternal"
	
	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_treasuryExternal</para>
	''' </summary>
	''' <param name="return_value">return_value</param>
	''' <param name="p_transactiontype">p_transactiontype</param>
	''' <param name="p_transactiondate">p_transactiondate</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_treasuryExternal( _
		ByRef return_value as Int32?, _
		ByVal p_transactiontype as Int32?, _
		ByVal p_transactiondate as DateTime?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Forwards the type and date with no transaction and no connection override.
           ' p_transactiontype here is Int32?, not a Byte? as in pr_x_r_transactionDetails.
           Return pr_x_r_treasuryExternal(Nothing, return_value, p_transactiontype, p_transactiondate, [error], debug, Nothing)
       End Function
       
       ''' <summary>
       ''' <para>Stored Procedure Name: pr_x_r_treasuryExternal</para>
       ''' </summary>
       ''' <param name="return_value">return_value</param>
       ''' <param name="p_transactiontype">p_transactiontype</param>
       ''' <param name="p_transactiondate">p_transactiondate</param>
       ''' <param name="error">error</param>
       ''' <param name="debug">debug</param>
       ''' <param name="connectionStringName">Overriding connectionString</param>
       Public Shared Function pr_x_r_treasuryExternal( _
           ByRef return_value as Int32?, _
           ByVal p_transactiontype as Int32?, _
           ByVal p_transactiondate as DateTime?, _
           ByRef [error] As String, _
           ByVal debug As Boolean?, _
           ByVal connectionStringName as String _
       ) As DataSet
           ' Forwards with the caller's connection name and no transaction. The null-or-empty name
           ' rule used by the other wrappers applies to this name as well.
           Return pr_x_r_treasuryExternal(Nothing, return_value, p_transactiontype, p_transactiondate, [error], debug, connectionStringName)
       End Function

	''' <summary>
	''' <para>Stored Procedure Name: pr_x_r_treasuryExternal</para>
	''' </summary>
	''' <param name="transaction">Transaction. If no transaction, null may be passed</param>
	''' <param name="return_value">return_value</param>
	''' <param name="p_transactiontype">p_transactiontype</param>
	''' <param name="p_transactiondate">p_transactiondate</param>
	''' <param name="error">error</param>
	''' <param name="debug">debug</param>
	Public Shared Function pr_x_r_treasuryExternal( _
		ByVal transaction as DbTransaction, _
		ByRef return_value as Int32?, _
		ByVal p_transactiontype as Int32?, _
		ByVal p_transactiondate as DateTime?, _
		ByRef [error] As String, _
		ByVal debug As Boolean? _
	) As DataSet
           ' Forwards with the caller's transaction and a Nothing connection name, so the default
           ' configured database is used.
           Return pr_x_r_treasuryExternal(transaction, return_value, p_transactiontype, p_transactiondate, [error], debug, Nothing)
       End Function
       
	#End REGION
	
   End Class
